Imports SecurityBrowser

''' <summary>
''' Each test makes its own Browser in a Using block. The constructor resets the registry key, the
''' favorites and temp files, and writes the given values before the window starts; Dispose closes
''' the windows. So no test sees another test's state.
''' </summary>
Public Class BrowsingTests

    ''' <summary>
    ''' Both pages sit on the same host and port as Browser.StartPage, so the service answers them
    ''' as it does the start page.
    ''' </summary>
    Private Const Help As String = "http://127.0.0.1:8731/help.htm"
    Private Const Update As String = "http://127.0.0.1:8731/update.htm"

    <Fact>
    Public Sub Go_ShowsThePageAndKeepsTheAddressOnce()
        ' With ad1 seeded as Update, going to Help is expected to leave ad1 = Help and ad2 =
        ' Update: the new address takes the first slot and the older one moves down one.
        Using browser As New Browser(New Dictionary(Of String, String) From {{"ad1", Update}})
            browser.WaitForPage(Browser.StartPage)
            browser.Go(Help)
            ' The first tab's caption is expected to be the loaded page's title, not its address.
            Assert.Equal("Security Browser Help", browser.Value(Function() browser.Form.TabStrip1.Controls(0).Text))
            Assert.Equal({Help, Update}, {Browser.Setting("ad1"), Browser.Setting("ad2")})
            ' Update is already kept as ad2. After going there, the list is still {Help, Update}:
            ' no second entry is added and the order is unchanged.
            browser.Go(Update)
            Assert.Equal({Help, Update}, browser.Value(Function() browser.Form.cb_address.Items.Cast(Of String)().ToArray()))
            ' A user's pick from the address history (the open list's click selects and commits) goes there.
            browser.Run(Sub()
                            ' Setting SelectedIndex alone does not raise SelectionChangeCommitted,
                            ' so the protected OnSelectionChangeCommitted is called through
                            ' reflection on the UI thread. Index 0 is Help, so the wait below
                            ' checks the commit navigated.
                            browser.Form.cb_address.SelectedIndex = 0
                            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(browser.Form.cb_address, {EventArgs.Empty})
                        End Sub)
            browser.WaitForPage(Help)
        End Using
    End Sub

    <Fact>
    Public Sub Go_WithTextThatIsNoAddress_Searches()
        ' With no settings there are no kept addresses or searches, so sh1 below can only come
        ' from this search.
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            browser.Run(Sub() browser.Form.cb_address.Text = "tulips")
            browser.Run(Sub() browser.Form.btn_go.PerformClick())
            ' Typed text that is no address becomes the service's /search address with the text as
            ' keywords; the service answers /search for any terms.
            browser.WaitForPage("http://127.0.0.1:8731/search?keywords=tulips")
            Assert.Equal("tulips", Browser.Setting("sh1"))
        End Using
    End Sub

    <Fact>
    Public Sub Search_ShowsResultsAndKeepsTheTerms_EmptyDoesNothing()
        ' sh1 is seeded as roses so the test can check that a new search pushes it to sh2.
        Using browser As New Browser(New Dictionary(Of String, String) From {{"sh1", "roses"}})
            browser.WaitForPage(Browser.StartPage)
            ' The search box is still empty here. Nothing can be awaited for a non-event, so the
            ' test sleeps and then checks that the start page is still shown.
            browser.Run(Sub() browser.Form.btn_search.PerformClick())
            Threading.Thread.Sleep(500)
            Assert.Equal(Browser.StartPage, browser.Page.LocationURL)
            browser.Run(Sub() browser.Form.cb_search.Text = "blue tulips")
            browser.Run(Sub() browser.Form.btn_search.PerformClick())
            ' The space in the terms is expected as %20 in the address the browser ends on.
            browser.WaitForPage("http://127.0.0.1:8731/search?keywords=blue%20tulips")
            ' The service writes the terms into the page, so the page text shows which terms
            ' reached it.
            Assert.Contains("You searched for: blue tulips", browser.Value(Function() browser.Page.Controls(0).Text))
            ' The new terms take sh1 and roses moves to sh2. The drop-down list is expected in the
            ' same order.
            Assert.Equal({"blue tulips", "roses"}, {Browser.Setting("sh1"), Browser.Setting("sh2")})
            Assert.Equal({"blue tulips", "roses"}, browser.Value(Function() browser.Form.cb_search.Items.Cast(Of String)().ToArray()))
            ' A user's pick from the kept terms (the open list's click selects and commits) searches for it.
            browser.Run(Sub()
                            ' Index 1 is roses, the older kept term, so the commit must search
                            ' again for it.
                            browser.Form.cb_search.SelectedIndex = 1
                            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(browser.Form.cb_search, {EventArgs.Empty})
                        End Sub)
            browser.WaitForPage("http://127.0.0.1:8731/search?keywords=roses")
        End Using
    End Sub

    <Fact>
    Public Sub BackForwardRefreshStopAndHome()
        ' counter.htm is served again further down with another body; only a real reload can show
        ' that body.
        Dim counter As String = Pages.Serve("counter.htm", "<html><body>first</body></html>")
        Dim slow As String = Pages.Serve("slow.htm", "<html><body>slow</body></html>")
        ' slow.htm's answer is held back so that Stop can be pressed while the page is still
        ' loading.
        Pages.Slow("slow.htm") = 3000
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            ' The first page of a tab has nothing behind it, so Back starts disabled.
            Assert.False(browser.Value(Function() browser.Form.pic_back.Enabled))
            browser.Go(counter)
            Assert.True(browser.Value(Function() browser.Form.pic_back.Enabled))
            ' Back is clicked with the real pointer here, while Forward goes through its menu
            ' item, so both ways are exercised.
            browser.Click(browser.Form.pic_back)
            browser.WaitForPage(Browser.StartPage)
            Assert.True(browser.Value(Function() browser.Form.pic_forward.Enabled))
            Assert.False(browser.Value(Function() browser.Form.pic_back.Enabled))
            browser.Run(Sub() browser.Form.ForwardToolStripMenuItem.PerformClick())
            browser.WaitForPage(counter)
            ' Forward is disabled again once the end of the history is reached.
            Assert.False(browser.Value(Function() browser.Form.pic_forward.Enabled))
            ' Back to a page of the address history is no fresh navigation: Forward still comes here.
            browser.Go(Help)
            ' The history is start page, counter, Help, so Back lands on counter.
            browser.Click(browser.Form.pic_back)
            browser.WaitForPage(counter)
            browser.Run(Sub() browser.Form.ForwardToolStripMenuItem.PerformClick())
            browser.WaitForPage(Help)
            browser.Click(browser.Form.pic_back)
            browser.WaitForPage(counter)

            Pages.Serve("counter.htm", "<html><body>second</body></html>")
            browser.Click(browser.Form.pic_refresh)
            ' The address does not change on refresh, so WaitForPage cannot tell the reload
            ' happened; the test waits for the new body text instead.
            browser.WaitFor(Function() browser.Page.Controls(0).Text = "second", "the page again")

            browser.Run(Sub() browser.Form.cb_address.Text = slow)
            browser.Run(Sub() browser.Form.btn_go.PerformClick())
            ' Browser.WaitForPage treats a disabled pic_stop as loaded, so an enabled pic_stop is
            ' the sign that loading is under way and Stop can land during it.
            browser.WaitFor(Function() browser.Form.pic_stop.Enabled, "the page to start loading")
            browser.Run(Sub() browser.Form.StopToolStripMenuItem.PerformClick())
            Assert.False(browser.Value(Function() browser.Form.pic_stop.Enabled))
            ' The wait outlasts the held-back answer of slow.htm. Once Stop was pressed, the tab
            ' still shows counter and never moves on to slow.htm.
            Threading.Thread.Sleep(3500)
            Assert.Equal(counter, browser.Page.LocationURL)

            ' StartPage1 is changed after the window is open, and Home is expected to go there. So
            ' the home address is read from the registry at the click, not at start.
            Registry.LocalMachine.OpenSubKey("Software\PelsaTra\SecurityBrowser", True).SetValue("StartPage1", Help)
            browser.Click(browser.Form.pic_home)
            browser.WaitForPage(Help)
        End Using
    End Sub

    <Fact>
    Public Sub Tabs_NewSwitchCloseAndCaption()
        ' The title is 44 characters long. The caption expected below keeps its first 30
        ' characters, "A title that is longer than th", and adds "...".
        Dim longTitle As String = Pages.Serve("long.htm", "<html><head><title>A title that is longer than thirty characters</title></head><body>long</body></html>")
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            browser.Go(longTitle)
            Assert.Equal("A title that is longer than th...", browser.Value(Function() browser.Form.TabStrip1.Controls(0).Text))
            ' The new tab is expected to open the Start Page that Install.Main wrote, with an
            ' empty history, so Back is disabled.
            browser.Run(Sub() browser.Form.BrowserTabToolStripMenuItem.PerformClick())
            browser.WaitFor(Function() browser.Form.TabStrip1.Controls.Count = 2, "a second tab")
            browser.WaitForPage(Browser.StartPage)
            Assert.False(browser.Value(Function() browser.Form.pic_back.Enabled))
            ' The new tab's page fills its browser, not one line of it.
            Assert.Equal(browser.Value(Function() browser.Form.TabStrip1.Controls(1).Controls(0).Height), browser.Value(Function() browser.Form.TabStrip1.Controls(1).Controls(0).Controls(0).Height))
            ' ClickTab clicks 5 pixels inside the tab's rectangle and waits for the selection. The
            ' address box and Back are then expected to follow the first tab's browser again.
            browser.ClickTab(0)
            Assert.Equal(longTitle, browser.Value(Function() browser.Form.cb_address.Text))
            Assert.True(browser.Value(Function() browser.Form.pic_back.Enabled))
            browser.Run(Sub() browser.Form.CloseBrowserTabToolStripMenuItem.PerformClick())
            ' With the first tab selected, Close is expected to leave both tabs. After the second
            ' tab is selected, Close brings the count down to one.
            Assert.Equal(2, browser.Value(Function() browser.Form.TabStrip1.Controls.Count))
            browser.ClickTab(1)
            browser.Run(Sub() browser.Form.CloseBrowserTabToolStripMenuItem.PerformClick())
            Assert.Equal(1, browser.Value(Function() browser.Form.TabStrip1.Controls.Count))
        End Using
    End Sub

    <Fact>
    Public Sub Start_OpensEachStartPageInATabOfItsOwn()
        ' doonce makes the Browser constructor stamp ProductUpdateDate with Now, so no update
        ' question comes. StartPage3 is left out on purpose: a gap in the numbering is skipped,
        ' and StartPage4 still opens, for three tabs.
        Using browser As New Browser(New Dictionary(Of String, String) From {{"doonce", "1"}, {"StartPage1", Browser.StartPage}, {"StartPage2", Help}, {"StartPage4", Update}, {"ad1", Update}, {"ad2", Help}})
            browser.WaitFor(Function() browser.Form.TabStrip1.Controls.Count = 3, "three tabs")
            ' The tabs are expected in the order of the StartPage numbers, one address each.
            browser.WaitFor(Function() browser.Form.TabStrip1.Controls.Cast(Of Control)().Select(Function(tab) CType(tab.Controls(0), AxSHDocVw.AxWebBrowser).LocationURL).SequenceEqual({Browser.StartPage, Help, Update}), "the start pages")
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithAnAddressOnTheCommandLine_OpensItInsteadOfTheHomePage()
        Dim home As String = Pages.Serve("home.htm", "<html><body>home</body></html>")
        Dim asked As String = Pages.Serve("asked.htm", "<html><body>asked</body></html>")
        ' This short run only writes the settings, with home as StartPage1; its window is closed
        ' by Dispose before the real program starts.
        Using New Browser(New Dictionary(Of String, String) From {{"doonce", "1"}, {"StartPage1", home}})
        End Using
        ' Requests made by the run above are cleared, so only the new process's requests count.
        Pages.Requested.Clear()
        Using program As Process = Process.Start(New ProcessStartInfo("mono", """" & installFolder & "SecurityBrowser.exe"" " & asked) With {.UseShellExecute = False})
            Dim waited As Integer
            ' The loop polls for up to 20 seconds for the asked page. The extra second then gives
            ' a request for the home page time to show up before the kill.
            While Not Pages.Requested.Contains("asked.htm") AndAlso waited < 20000
                Threading.Thread.Sleep(100)
                waited += 100
            End While
            Threading.Thread.Sleep(1000)
            program.Kill()
        End Using
        Assert.Contains("asked.htm", Pages.Requested)
        Assert.DoesNotContain("home.htm", Pages.Requested)
    End Sub

    <Fact>
    Public Sub Open_ShowsALocalFile()
        Dim file As String = Path.Combine(Path.GetTempPath(), "local-page.html")
        IO.File.WriteAllText(file, "<html><head><title>A local page</title></head><body>from disk</body></html>")
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            ' Open shows a modal dialog, so it is posted and the test thread stays free to find
            ' and fill that dialog.
            browser.Post(Sub() browser.Form.OpenToolStripMenuItem.PerformClick())
            Dim dialog As Form = browser.WaitForDialog(Of Form)(Function(f) f.Text = "Open")
            dialog.Invoke(Sub()
                              ' The editable combo box, the one whose style is not DropDownList,
                              ' takes the file name.
                              dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
                              dialog.Controls.OfType(Of Button)().First(Function(button) button.Text = "Open").PerformClick()
                          End Sub)
            browser.WaitForPage(New Uri(file).AbsoluteUri)
            Assert.Equal("A local page", browser.Value(Function() browser.Form.TabStrip1.Controls(0).Text))
        End Using
    End Sub

    <Fact>
    Public Sub Print_SendsTheCurrentPageToThePrinter()
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            browser.Run(Sub() browser.Form.PrintToolStripMenuItem.PerformClick())
            ' PrintedPages is read through the type, so it is shared by all tests; Last gives this
            ' test's print.
            Assert.Equal(Browser.StartPage, AxSHDocVw.AxWebBrowser.PrintedPages.Last())
        End Using
    End Sub

    <Fact>
    Public Sub Source_SavesThePageToTempTxtThenNotepadIsMissing()
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            ' The source command ends in a modal message box, so it is posted and the box is then
            ' answered from the test thread.
            browser.Post(Sub() browser.Form.SourceToolStripMenuItem.PerformClick())
            Assert.Equal("Can not find Notepad.", browser.Answer("OK"))
            ' temp.txt was deleted by the Browser constructor, so its content here comes from this
            ' test. It must match the start.htm source that the service serves.
            Assert.Equal(IO.File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "Service", "pages", "start.htm")), IO.File.ReadAllText(installFolder & "temp.txt"))
        End Using
    End Sub

    <Fact>
    Public Sub QuickLinks_GoToTheirSitesOrSayTheProgramIsMissing()
        ' The zip code setting is put into the weather address, giving /tenday/10001.
        Using browser As New Browser(New Dictionary(Of String, String) From {{"WeatherZipCode", "10001"}})
            browser.WaitForPage(Browser.StartPage)
            browser.Click(browser.Form.pic_weather)
            browser.WaitForPage("http://www.weather.com/weather/tenday/10001")
            ' The tab caption shows the error page's title, while the address box keeps the
            ' address that was asked for.
            Assert.Equal("Cannot find server", browser.Value(Function() browser.Form.TabStrip1.Controls(0).Text))
            Assert.Equal("http://www.weather.com/weather/tenday/10001", browser.Value(Function() browser.Form.cb_address.Text))
            ' The pointer click comes from outside the program, so the test thread is not blocked
            ' by the modal box and can answer it.
            browser.Click(browser.Form.pic_mediaPlayer)
            Assert.Equal("Can not find Windows Media Player.", browser.Answer("OK"))
        End Using
    End Sub

    <Fact>
    Public Sub Help_OpensTheServicesHelpPageAndAbout()
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            ' The help address is the one the window got from the service as it loaded; the
            ' Browser constructor waits for helpFile before returning.
            browser.Run(Sub() browser.Form.OnlineHelpToolStripMenuItem.PerformClick())
            browser.WaitForPage(Help)
            browser.Post(Sub() browser.Form.AboutToolStripMenuItem.PerformClick())
            Dim about As About = browser.WaitForDialog(Of About)()
            ' The version label is expected to read "Version " followed only by digits and dots.
            Assert.Matches("^Version [0-9.]+$", about.Invoke(Function() about.lbl_version.Text))
            about.Invoke(Sub() about.btn_ok.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheck_AfterAWeekAsksAndOpensTheUpdate()
        ' Eight days ago is more than a week. The settings loop runs after the doonce stamp, so
        ' this value replaces the stamp.
        Dim weekAgo As String = Now.AddDays(-8).ToString()
        Using browser As New Browser(New Dictionary(Of String, String) From {{"doonce", "1"}, {"StartPage1", Browser.StartPage}, {"ProductUpdateDate", weekAgo}})
            Assert.Equal("A new version of Security Browser is available. Do you wish to download and install it?", browser.Answer("Yes"))
            browser.WaitForPage(Update)
            ' Answering Yes is expected to stamp the check date anew, within the last minute.
            Assert.True(CDate(Browser.Setting("ProductUpdateDate")) > Now.AddMinutes(-1))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateCheck_WithinAWeekAsksNothing()
        ' Six days is within a week, so no question is expected.
        Using browser As New Browser(New Dictionary(Of String, String) From {{"doonce", "1"}, {"StartPage1", Browser.StartPage}, {"ProductUpdateDate", Now.AddDays(-6).ToString()}})
            browser.WaitForPage(Browser.StartPage)
            ' The sleep gives a question time to appear before the test asserts that no message
            ' box is open.
            Threading.Thread.Sleep(1500)
            Assert.Empty(browser.Value(Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()))
        End Using
    End Sub

    <Fact>
    Public Sub Exit_AsksAndClosesOnlyOnYes()
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            ' The confirmation is modal, so each request to close is posted and then answered.
            browser.Post(Sub() browser.Form.ExitToolStripMenuItem.PerformClick())
            Assert.Equal("Are you sure you want to close Security Browser?", browser.Answer("No"))
            Assert.True(browser.Value(Function() browser.Form.Visible))
            ' A close from the title bar asks the same.
            browser.Post(Sub() browser.Form.Close())
            Assert.Equal("Are you sure you want to close Security Browser?", browser.Answer("No"))
            Assert.True(browser.Value(Function() browser.Form.Visible))
            browser.Post(Sub() browser.Form.ExitToolStripMenuItem.PerformClick())
            browser.Answer("Yes")
            ' After Yes, the form is disposed. IsDisposed is read directly because a disposed form
            ' can no longer Invoke.
            Threading.Thread.Sleep(1000)
            Assert.True(browser.Form.IsDisposed)
        End Using
    End Sub

End Class
