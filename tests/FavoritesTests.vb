Imports SecurityBrowser

''' <summary>
''' Favorites are .url files in the favorites folder under installFolder, which the Browser
''' constructor deletes before each test.
''' </summary>
Public Class FavoritesTests

    <Fact>
    Public Sub AddToFavorites_WritesTheShortcutUnderTheTitleAndReplacesOne()
        ' From the title "News: Today?", dropping the colon and the question mark gives the name
        ' "News Today" asserted below.
        Dim news As String = Pages.Serve("news.htm", "<html><head><title>News: Today?</title></head><body>news</body></html>")
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            browser.Go(news)
            ' The favorite is added twice under the same name. The second save replaces the file,
            ' leaving one.
            For Each time As Integer In {1, 2}
                browser.Post(Sub() browser.Form.AddToFavoritesToolStripMenuItem.PerformClick())
                Dim dialog As Favorites = browser.WaitForDialog(Of Favorites)()
                Assert.Equal("News Today", dialog.Invoke(Function() dialog.txtbox_name.Text))
                dialog.Invoke(Sub() dialog.btn_ok.PerformClick())
                ' OK closes the dialog on the UI thread, so the test waits for the dialog to hide
                ' before adding again or reading the folder.
                browser.WaitFor(Function() Not dialog.Visible, "the dialog to close")
            Next
            Assert.Equal({"News Today.url"}, Directory.GetFiles(installFolder & "favorites").Select(Function(f) Path.GetFileName(f)).ToArray())
            ' Each line of the shortcut is expected to end in a carriage return alone, with the
            ' section name in capitals.
            Assert.Equal("BASEURL=" & news & vbCr & "[INTERNETSHORTCUT]" & vbCr & "URL=" & news & vbCr, File.ReadAllText(installFolder & "favorites/News Today.url"))
            ' The Favorites menu lists it when opened; choosing it opens it in the selected tab.
            browser.Go("http://127.0.0.1:8731/help.htm")
            ' The menu is opened with the real pointer, 10 by 5 pixels inside its bounds. Its
            ' items are then expected to hold the favorite's name without .url.
            browser.Click(browser.Form.MenuStrip1, browser.Value(Function() browser.Form.FavoritesToolStripMenuItem.Bounds.Location + New Drawing.Size(10, 5)))
            Assert.Equal({"Add to Favorites", "News Today"}, browser.Value(Function() browser.Form.FavoritesToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().Select(Function(item) item.Text).ToArray()))
            ' The second drop-down item is the favorite; clicking it opens news in the selected
            ' tab, which shows Help.
            browser.Click(browser.Value(Function() browser.Form.FavoritesToolStripMenuItem.DropDown), browser.Value(Function() browser.Form.FavoritesToolStripMenuItem.DropDownItems(1).Bounds.Location + New Drawing.Size(10, 5)))
            browser.WaitForPage(news)
            ' A name edited to hold a character no file name can is saved without it, in the favorites folder.
            browser.Post(Sub() browser.Form.AddToFavoritesToolStripMenuItem.PerformClick())
            Dim edited As Favorites = browser.WaitForDialog(Of Favorites)()
            ' The slash is expected to be dropped, giving NewsToday.url in the favorites folder.
            edited.Invoke(Sub() edited.txtbox_name.Text = "News/Today")
            edited.Invoke(Sub() edited.btn_ok.PerformClick())
            browser.WaitFor(Function() Not edited.Visible, "the dialog to close")
            Assert.True(File.Exists(installFolder & "favorites/NewsToday.url"))
        End Using
    End Sub

    <Fact>
    Public Sub ShowFavorites_OpensOneByDoubleClickAndDeletesOne()
        Dim help As String = "http://127.0.0.1:8731/help.htm"
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            ' As Internet Explorer writes a shortcut: a blank line before its [InternetShortcut] section.
            File.WriteAllText(installFolder & "favorites/Help.url", "[DEFAULT]" & vbCrLf & "BASEURL=" & help & vbCrLf & vbCrLf & "[InternetShortcut]" & vbCrLf & "URL=" & help & vbCrLf)
            ' Other.url holds only a URL line ended by a carriage return, and notes.txt is not a
            ' .url file. So the list is expected to name only Help and Other, without the
            ' extension.
            File.WriteAllText(installFolder & "favorites/Other.url", "URL=http://127.0.0.1:8731/update.htm" & vbCr)
            File.WriteAllText(installFolder & "favorites/notes.txt", "not a favorite")
            browser.Click(browser.Form.pic_favorites)
            Dim dialog As ShowFavorites = browser.WaitForDialog(Of ShowFavorites)()
            ' The names are sorted before comparing, so the order in which the files are read does
            ' not matter.
            Assert.Equal({"Help", "Other"}, dialog.Invoke(Function() dialog.lb_favorites.Items.Cast(Of String)().OrderBy(Function(name) name).ToArray()))
            dialog.Invoke(Sub() dialog.lb_favorites.SelectedItem = "Other")
            ' Deleting the selected favorite removes both its file and its list entry.
            dialog.Invoke(Sub() dialog.DelToolStripMenuItem1.PerformClick())
            Assert.False(File.Exists(installFolder & "favorites/Other.url"))
            Assert.Equal({"Help"}, dialog.Invoke(Function() dialog.lb_favorites.Items.Cast(Of String)().ToArray()))
            dialog.Invoke(Sub() dialog.lb_favorites.SelectedIndex = 0)
            Dim item As Drawing.Rectangle = CType(dialog.Invoke(Function() dialog.lb_favorites.GetItemRectangle(0)), Drawing.Rectangle)
            ' The item is double-clicked 10 pixels from its left edge, at half its height.
            ' Help.url is written with a blank line and a mixed-case section name, and the dialog
            ' is expected to close and open it.
            browser.Click(dialog.lb_favorites, item.Location + New Drawing.Size(10, item.Height \ 2), 2)
            browser.WaitFor(Function() Not dialog.Visible, "the dialog to close")
            browser.WaitForPage(help)
        End Using
    End Sub

End Class
