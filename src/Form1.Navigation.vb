' Sets up the main window of a tabbed web browser built on WebBrowser ActiveX controls, and
' handles its navigation controls. Form1_Load does a one-time first-run setup under a LocalMachine
' registry key, fills the address and search dropdowns from stored history, and reads the start
' pages and popup flags. It then starts three asynchronous web service calls whose callbacks fill
' in the search template, the help URL and the product version. Finally it wires events on the
' first tab's browser and navigates to the command-line URLs or the start pages. The Go, search,
' back, forward, stop and refresh handlers each reassign the shared browser2 to the current tab's
' browser (selectedTab) before acting. The Go and search handlers keep most-recent-first history
' in registry values and rebuild the dropdowns from them.
Imports System.IO
Imports Microsoft.Win32
Imports AxSHDocVw

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
Implements IMessageFilter

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetHwndOnce makes sure mainHwnd is captured only on the first Load; the window handle is
        ' narrowed to Integer.
        If GetHwndOnce = False Then
            mainHwnd = CType(Me.Handle, Integer)
            GetHwndOnce = True
        End If

        ' Registering the form as an IMessageFilter makes its PreFilterMessage see the
        ' application's messages before they are dispatched to controls.
        Application.AddMessageFilter(Me)

        AddHandler currentDomain.UnhandledException, AddressOf MYExnHandler
        AddHandler Application.ThreadException, AddressOf MYThreadHandler

        frmform1 = Me
        selectedTab = 0
        TabStrip1.Width = Me.Width - 2
        TabStrip1.Height = Me.Height - 20
        TabStrip1.Left = 0
        commandLineArgs = System.Environment.GetCommandLineArgs
        keyValue = "Software\PelsaTra\SecurityBrowser"
        ' The key is opened writable and is Nothing if it is absent or cannot be opened, in which
        ' case the first-run setup and the history loading are both skipped.
        regVersion = Registry.LocalMachine.OpenSubKey(keyValue, True)
        If Not (regVersion Is Nothing) Then
            ' An empty "doonce" value marks the first run; it is set to "1" below, so this block
            ' runs once per installation key.
            If regVersion.GetValue("doonce", "") = "" Then
                'copy IE home page to SB startpage
                Dim subkey1 As String = "Software\Microsoft\Internet Explorer\Main"
                Dim rkey As RegistryKey
                rkey = Registry.CurrentUser.OpenSubKey(subkey1, False)
                If Not rkey Is Nothing Then
                    ' Carries the current user's Internet Explorer start page over as the first
                    ' start page, with an empty string if none is stored.
                    regVersion.SetValue("StartPage1", rkey.GetValue("Start Page", ""))
                    rkey.Close()
                End If
                regVersion.SetValue("doonce", "1")
                ' Defaults: the popup blocker is on ("T") and block-all is off, since later code
                ' treats only "T" as true.
                regVersion.SetValue("BlockAllPopups", "")
                regVersion.SetValue("PopupBlockerOn", "T")

                If Not System.IO.Directory.Exists(installFolder & "favorites") Then
                    System.IO.Directory.CreateDirectory(installFolder & "favorites/")
                End If
                ' Copies every file from a fixed Favorites folder, overwriting any existing copy;
                ' each target name is the source path with that folder prefix stripped.
                If System.IO.Directory.Exists("C:\Documents and Settings\Administrator\Favorites") Then
                    Dim f() As String = System.IO.Directory.GetFiles("C:\Documents and Settings\Administrator\Favorites")
                    Dim i As Short
                    For i = 0 To f.Length - 1
                        System.IO.File.Copy(f(i), installFolder & "favorites/" & f(i).Replace("C:\Documents and Settings\Administrator\Favorites\", ""), True)
                    Next i
                End If
                If Not System.IO.File.Exists(installFolder & "precords.txt") Then
                    ' File.Create returns an open stream; closing it at once leaves an empty file
                    ' without keeping a handle open.
                    System.IO.File.Create(installFolder & "precords.txt").Close()
                End If

                ' Stores the first-run time as the baseline for the seven-day update check in
                ' GetProductVerCallBackMethod.
                regVersion.SetValue("ProductUpdateDate", Now)
            End If
            ' Slots sh1 to sh20 are read in order, so the most recent search comes first; empty
            ' slots are skipped.
            For x2 = 1 To 20
                If regVersion.GetValue("sh" & x2.ToString, "") <> "" Then
                    cb_search.Items.Add(regVersion.GetValue("sh" & x2.ToString, ""))
                End If
            Next
            For x2 = 1 To 20
                If regVersion.GetValue("ad" & x2.ToString, "") <> "" Then
                    cb_address.Items.Add(regVersion.GetValue("ad" & x2.ToString, ""))
                End If
            Next
            regVersion.Close()
        End If
        Panel1.Width = Me.Width

        LoadImagesModule.LoadImages()
        keyValue = "Software\PelsaTra\SecurityBrowser"
        ' Reopened read-only for settings; a flag becomes True only when its stored value is
        ' exactly "T".
        regVersion = Registry.LocalMachine.OpenSubKey(keyValue, False)
        If Not (regVersion Is Nothing) Then
            Go1HomePage = regVersion.GetValue("Go1HomePage", "")
            homepage1 = regVersion.GetValue("StartPage1", "")
            homepage2 = regVersion.GetValue("StartPage2", "")
            homepage3 = regVersion.GetValue("StartPage3", "")
            homepage4 = regVersion.GetValue("StartPage4", "")
            homepage5 = regVersion.GetValue("StartPage5", "")
            If regVersion.GetValue("PopupBlockerOn", "") = "T" Then PopupBlockerOn = True
            If regVersion.GetValue("BlockAllPopups", "") = "T" Then BlockAllPopups = True
            regVersion.Close()
        End If

        ' The Begin calls return at once, so this Catch only covers a failure to start the
        ' request; the defaults set here can later be overwritten by a callback.
        Try
            ws.BeginGetSearchString(AddressOf GetSearchStringCallBackMethod, Nothing)
        Catch ex As Exception
            searchString = "http://www.finder.example/query.php?keywords=<<keyword>>"
        End Try
        Try
            ws.BeginGethelpURL(AddressOf GetHelpFileCallBackMethod, Nothing)
        Catch ex As Exception
            helpFile = "http://www.helpdesk.example/help.htm"
        End Try
        Try
            ws.BeginGetProductVersion(AddressOf GetProductVerCallBackMethod, Nothing)
        Catch ex As Exception
        End Try
        ' Each tab page holds its browser as its first child control; here the event handlers are
        ' attached to the first tab's browser only.
        browser2 = CType(TabStrip1.Controls(0).Controls(0), AxWebBrowser)
        browser2.Top = 0
        browser2.Left = 0
        browser2.Width = TabStrip1.Width - 5
        browser2.Height = TabStrip1.Height - 156
        AddHandler browser2.DocumentComplete, AddressOf browser2_DocumentComplete
        AddHandler browser2.BeforeNavigate2, AddressOf browser2_BeforeNavigate2
        AddHandler browser2.CommandStateChange, AddressOf browser2_CommandStateChange
        AddHandler browser2.DownloadBegin, AddressOf browser2_DownloadBegin
        AddHandler browser2.NewWindow2, AddressOf browser2_NewWindow2
        AddHandler browser2.DownloadComplete, AddressOf browser2_DownloadComplete
        AddHandler browser2.ProgressChange, AddressOf browser2_ProgressChange
        AddHandler browser2.StatusTextChange, AddressOf browser2_StatusTextChange
        AddHandler browser2.ControlRemoved, AddressOf browser2_ControlRemoved
        AddHandler browser2.WindowSetHeight, AddressOf browser2_WindowSetHeight
        AddHandler browser2.WindowSetWidth, AddressOf browser2_WindowSetWidth
        AddHandler browser2.OnToolBar, AddressOf browser2_OnToolBar
        AddHandler browser2.OnMenuBar, AddressOf browser2_OnMenuBar
        AddHandler browser2.WindowSetResizable, AddressOf browser2_WindowSetResizable
        AddHandler browser2.TitleChange, AddressOf browser2_TitleChange

        ' Element 0 is the program path, so Length > 1 means real arguments; every argument
        ' containing "http" or "www" is sent to the same browser, and each one replaces the page
        ' requested before it.
        If commandLineArgs.Length > 1 Then
            For x3 = 0 To commandLineArgs.Length - 1
                If commandLineArgs(x3).IndexOf("http") > -1 = True Or commandLineArgs(x3).IndexOf("www") > -1 = True Then
                    browser2.Navigate2(commandLineArgs(x3))
                End If
            Next x3
        Else
            ' A stored "True" skips the start pages for this launch only, because the flag is
            ' reset to "False" straight away.
            If Go1HomePage = "True" Then
                keyValue = "Software\PelsaTra\SecurityBrowser"
                regVersion = Registry.LocalMachine.OpenSubKey(keyValue, True)
                regVersion.SetValue("Go1HomePage", "False")
                regVersion.Close()
            Else
                browser2 = CType(TabStrip1.Controls(0).Controls(0), AxWebBrowser)
                browser2.Navigate2(homepage1)
                ' For each non-empty start page from 2 to 5, gohome and homepageCounter are set
                ' before BrowserTabToolStripMenuItem_Click opens a tab, and both are cleared
                ' afterwards. If pages 2 and 4 are set but 3 is empty, the calls run with counters
                ' 2 and 4.
                If homepage2 <> "" Then
                    gohome = True
                    homepageCounter = 2
                    BrowserTabToolStripMenuItem_Click(Nothing, Nothing)
                End If
                If homepage3 <> "" Then
                    gohome = True
                    homepageCounter = 3
                    BrowserTabToolStripMenuItem_Click(Nothing, Nothing)
                End If
                If homepage4 <> "" Then
                    gohome = True
                    homepageCounter = 4
                    BrowserTabToolStripMenuItem_Click(Nothing, Nothing)
                End If
                If homepage5 <> "" Then
                    gohome = True
                    homepageCounter = 5
                    BrowserTabToolStripMenuItem_Click(Nothing, Nothing)
                End If
                homepageCounter = 0
                gohome = False
            End If
        End If
        ' Keeps Go 16 px from the right edge and stretches the address box up to 28 px short of
        ' it; width 800, button 60 and box left 100 give button left 724 and box width 612.
        btn_go.Left = Me.Width - btn_go.Width - 16
        cb_address.Width = Me.Width - btn_go.Width - 8 - 20 - cb_address.Left
        ToolStripProgressBar1.Value = 0
        pic_refresh.Image = refresh_image
        pic_home.Image = home_image
        pic_print.Image = print_image
        pic_history.Image = history_image
        pic_email.Image = mail_image
        pic_favorites.Image = favorites_image
        pic_password.Image = password_wizard_image
        pic_formwizard.Image = form_wizard_image
        pic_music.Image = music_image
        pic_weather.Image = weather_image
        pic_games.Image = games_image
        pic_mediaPlayer.Image = cd_image
        pic_messenger.Image = messenger_image
        pic_news.Image = news_image
    End Sub

    ''' <summary>
    ''' These callbacks run when the web service replies and only store the result; until then the
    ''' Catch default or the earlier value is used.
    ''' </summary>
    Private Sub GetSearchStringCallBackMethod(ByVal res As System.IAsyncResult)
        searchString = ws.EndGetSearchString(res)
    End Sub
    Private Sub GetHelpFileCallBackMethod(ByVal res As System.IAsyncResult)
        helpFile = ws.EndGethelpURL(res)
    End Sub
    Private Sub GetProductVerCallBackMethod(ByVal res As System.IAsyncResult)
        ' Any failure of the call surfaces here from the End method, not from the Begin call in
        ' Form1_Load.
        ProductVer = ws.EndGetProductVersion(res)

        keyValue = "Software\PelsaTra\SecurityBrowser"
        regVersion = Registry.LocalMachine.OpenSubKey(keyValue, True)
        LastProductUpdate = regVersion.GetValue("ProductUpdateDate", "")
        ' Days counts whole days, so "> 6" means at least seven full days since the stored date; a
        ' date 10 days old with a differing version prompts, while one 3 days old does nothing and
        ' leaves the date unchanged.
        DateDiff = Now.Subtract(LastProductUpdate)
        DaysDiff = DateDiff.Days
        If DaysDiff > 6 And ProductVer <> Application.ProductVersion Then
            ' Unlike the others, this web service call is synchronous and runs on the callback's
            ' thread.
            Dim UpdateURL As String = ws.GetUpdateLocation()
            'just notify them of the availability of any new product version
            ' The reply can come on the web service's thread; the prompt is shown and the browser driven
            ' on the window's own.
            response = Me.Invoke(New Func(Of MsgBoxResult)(Function() MsgBox("A new version of Security Browser is available. Do you wish to download and install it?", MsgBoxStyle.YesNo)))
            If response = vbYes Then
                Me.Invoke(New MethodInvoker(Sub() browser2.Navigate2(UpdateURL)))
            End If
            ' The date is reset whether the user answers yes or no, so the prompt does not appear
            ' again for another seven days.
            regVersion.SetValue("ProductUpdateDate", Now)
        End If
        regVersion.Close()
    End Sub
    Public Sub GoFavorite(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The menu item's text is the favorite's file name without ".url", as built in
        ' FavoritesToolStripMenuItem_DropDownOpening.
        objCurMenuItem = CType(sender, ToolStripMenuItem)
        menuitem = objCurMenuItem.Text
        fs = New FileStream(installFolder & "favorites/" & menuitem & ".url", FileMode.Open)
        sr = New StreamReader(fs)
        EndOfFile = sr.ReadLine()
        While EndOfFile IsNot Nothing
            'when the URL line is detected, take the address from it
            Dim line As String = CStr(EndOfFile)
            ' Every line that starts with "URL" sets the address to the text after its first "=",
            ' so the last such line wins; with no such line the previous favoritesURL is reused.
            If line.IndexOf("URL") = 0 Then favoritesURL = line.Substring(line.IndexOf("=") + 1)
            EndOfFile = sr.ReadLine()
        End While

        ' The favorite opens in the currently selected tab's browser.
        browser2 = CType(TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)

        browser2.Navigate2(favoritesURL)
        fs.Close()
        sr.Close()
    End Sub
    ' The Favorites menu lists the favorites below "Add to Favorites", read again each time it opens.
    Private Sub FavoritesToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FavoritesToolStripMenuItem.DropDownOpening
        ' Removes every entry except index 0 by repeatedly deleting index 1, so the favorites are
        ' not added twice.
        While FavoritesToolStripMenuItem.DropDownItems.Count > 1
            FavoritesToolStripMenuItem.DropDownItems.RemoveAt(1)
        End While
        ' Each .url file in the favorites folder becomes an entry named by its base name and
        ' handled by GoFavorite.
        For Each f As String In Directory.GetFiles(installFolder & "favorites", "*.url")
            FavoritesToolStripMenuItem.DropDownItems.Add(New ToolStripMenuItem(Path.GetFileNameWithoutExtension(f), Nothing, AddressOf GoFavorite))
        Next
    End Sub
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The separator line above the status strip is drawn directly on the form each time it is
        ' resized.
        Using lineGraphics As Graphics = Me.CreateGraphics()
            lineGraphics.DrawLine(Pens.Black, 0, StatusStrip1.Top, Me.Width, StatusStrip1.Top)
        End Using

        Panel1.Width = Me.Width
        TabStrip1.Width = Me.Width - 2
        TabStrip1.Height = Me.Height - 20
        TabStrip1.Left = 0
        ' Only browser2, the browser last acted on, is repositioned and resized.
        browser2.Top = 0
        browser2.Left = 0
        browser2.Width = TabStrip1.Width - 5
        ' The height reserved depends on the visible bars: 55 px with neither, plus 24 px for the
        ' menu bar and 74 px for the toolbar (157 px with both). With both bars and a TabStrip
        ' height of 700, the browser is 543 px tall.
        If MenubarVisible = False And ToolbarVisible = False Then browser2.Height = TabStrip1.Height - 55
        If MenubarVisible = True And ToolbarVisible = False Then browser2.Height = TabStrip1.Height - 79
        If MenubarVisible = False And ToolbarVisible = True Then browser2.Height = TabStrip1.Height - 129
        If MenubarVisible = True And ToolbarVisible = True Then browser2.Height = TabStrip1.Height - 157

        btn_go.Left = Me.Width - btn_go.Width - 16
        cb_address.Width = Me.Width - btn_go.Width - 8 - 20 - cb_address.Left
    End Sub
    Private Sub btn_go_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_go.Click
        Dim ItemLine As String
        addressString = cb_address.Text
        ' Text containing "http" or "www" is treated as an address; anything else, such as "cats",
        ' is searched for.
        If addressString.IndexOf("http") > -1 = True Or addressString.IndexOf("www") > -1 = True Then
            browser2 = CType(TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
            browser2.Navigate2(cb_address.Text)

            ' The address history is checked over ad1 to ad20, and only an address not already
            ' stored is added.
            addressExists = False
            keyValue = "Software\PelsaTra\SecurityBrowser"
            regVersion = Registry.LocalMachine.OpenSubKey(keyValue, True)
            For x2 = 1 To 20
                If cb_address.Text = regVersion.GetValue("ad" & x2.ToString, "") Then
                    addressExists = True
                End If
            Next
            If Not addressExists = True Then
                ' Shifting from the top down moves each value before it is overwritten, and the
                ' old ad20 is dropped. With ad1=A and ad2=B, adding C gives ad1=C, ad2=A, ad3=B.
                For x2 = 19 To 1 Step -1
                    'shift all values down one in the Registry
                    regVersion.SetValue("ad" & (x2 + 1).ToString, regVersion.GetValue("ad" & x2.ToString, ""))
                Next
                'put the latest address in the Registry
                regVersion.SetValue("ad1", cb_address.Text)
                'clear the dropdown elements before rewriting them from the Registry
                cb_address.Items.Clear()
                'add the items, in this order, to the dropdown (cb_address)
                For x2 = 1 To 20
                    If regVersion.GetValue("ad" & x2.ToString, "") <> "" Then
                        cb_address.Items.Add(regVersion.GetValue("ad" & x2.ToString, ""))
                    End If
                Next
            End If
            regVersion.Close()
        Else
            browser2 = CType(TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
            ' The typed text is escaped into the "<<keyword>>" placeholder, so "red cars" becomes
            ' "red%20cars".
            browser2.Navigate2(searchString.Replace("<<keyword>>", Uri.EscapeDataString(addressString)))

            cb_search.Text = addressString
            cb_search.Select()
            ' btn_search_Click navigates again to the same search URL and already stores a new
            ' term as sh1, so the check below finds it and skips a second insert.
            btn_search_Click(sender, System.EventArgs.Empty)

            searchTermExists = False
            keyValue = "Software\PelsaTra\SecurityBrowser"
            regVersion = Registry.LocalMachine.OpenSubKey(keyValue, True)
            ' Search history here uses only slots sh1 to sh10; the shift drops sh10.
            For x2 = 1 To 10
                If cb_search.Text = regVersion.GetValue("sh" & x2.ToString, "") Then
                    searchTermExists = True
                End If
            Next
            If Not searchTermExists = True Then
                For x2 = 9 To 1 Step -1
                    'shift all values down one in the Registry
                    regVersion.SetValue("sh" & (x2 + 1).ToString, regVersion.GetValue("sh" & x2.ToString, ""))
                Next
                'put the latest search term in the Registry
                regVersion.SetValue("sh1", cb_search.Text)
                'clear the dropdown elements before rewriting them from the Registry
                cb_search.Items.Clear()
                'add the items, in this order, to the dropdown (cb_Search)
                For x2 = 1 To 10
                    ItemLine = regVersion.GetValue("sh" & x2.ToString, "")
                    If ItemLine <> "" Then
                        cb_search.Items.Add(regVersion.GetValue("sh" & x2.ToString, ""))
                    End If
                Next
            End If
            regVersion.Close()
        End If
    End Sub
    Private Sub btn_search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_search.Click
        Dim ItemLine As String
        ' An empty search box does nothing: there is no navigation and no history change.
        If cb_search.Text <> "" Then
            browser2 = CType(TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
            browser2.Navigate2(searchString.Replace("<<keyword>>", Uri.EscapeDataString(cb_search.Text)))
            cb_search.Select()
            searchTermExists = False
            keyValue = "Software\PelsaTra\SecurityBrowser"
            regVersion = Registry.LocalMachine.OpenSubKey(keyValue, True)
            For x2 = 1 To 10
                If cb_search.Text = regVersion.GetValue("sh" & x2.ToString, "") Then
                    searchTermExists = True
                End If
            Next
            ' A new term goes to sh1 after the others move down one slot; a repeated term leaves
            ' the order as it is.
            If searchTermExists = False Then
                For x2 = 9 To 1 Step -1
                    'shift all values down one in RegVersion
                    regVersion.SetValue("sh" & (x2 + 1).ToString, regVersion.GetValue("sh" & x2.ToString, ""))
                Next
                'put the latest search term in the Registry
                regVersion.SetValue("sh1", cb_search.Text)
                'clear the dropdown elements before rewriting them from the Registry
                cb_search.Items.Clear()
                'add the items, in this order, to the dropdown (cb_Search)
                For x2 = 1 To 10
                    ItemLine = regVersion.GetValue("sh" & x2.ToString, "")
                    If ItemLine <> "" Then
                        cb_search.Items.Add(regVersion.GetValue("sh" & x2.ToString, ""))
                    End If
                Next
            End If
            regVersion.Close()
        End If
    End Sub


    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Handled stops the Enter key from being processed further. goSearch, set elsewhere,
        ' decides whether Enter runs the search or the Go button; an empty box of the chosen kind
        ' does nothing.
        If e.KeyChar = ControlChars.Cr Then 'only execute if a return is detected
            e.Handled = True
            If cb_search.Text <> "" And goSearch = True Then
                btn_search.Select()
                btn_search_Click(sender, System.EventArgs.Empty)
            Else
                If cb_address.Text <> "" And goSearch = False Then
                    btn_go.Select()
                    btn_go_Click(sender, System.EventArgs.Empty)
                End If
            End If
        End If
    End Sub
    Private Sub pic_back_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_back.MouseDown
        ' Pressing shows the click image; the enter and leave handlers switch between hot and
        ' normal only while the button is enabled, so a disabled button keeps the image set for it
        ' elsewhere.
        pic_back.Image = back_image_click
    End Sub
    Private Sub pic_back_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_back.MouseEnter
        If pic_back.Enabled = True Then pic_back.Image = back_image_hot
    End Sub
    Private Sub pic_back_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_back.MouseLeave
        If pic_back.Enabled = True Then pic_back.Image = back_image
        lbl_tooltip.Visible = False
    End Sub
    Private Sub pic_back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_back.Click
        browser2 = CType(TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
        ' Back, forward, stop and refresh all act on the selected tab's browser, not on whichever
        ' browser2 last pointed to.
        browser2.GoBack()
    End Sub
    Private Sub pic_forward_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_forward.MouseDown
        pic_forward.Image = forward_image_click
    End Sub
    Private Sub pic_forward_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_forward.MouseEnter
        If pic_forward.Enabled = True Then pic_forward.Image = forward_image_hot
    End Sub
    Private Sub pic_forward_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_forward.MouseLeave
        If pic_forward.Enabled = True Then pic_forward.Image = forward_image
        lbl_tooltip.Visible = False
    End Sub
    Private Sub pic_forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_forward.Click
        browser2 = CType(TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
        browser2.GoForward()
    End Sub
    Private Sub pic_stop_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_stop.MouseDown
        pic_stop.Image = stop_image_click
    End Sub
    Private Sub pic_stop_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_stop.MouseEnter
        ' Stop uses browserBusy instead of Enabled, so the hover images change only while a page
        ' is loading.
        If browserBusy = True Then pic_stop.Image = stop_image_hot
    End Sub
    Private Sub pic_stop_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_stop.MouseLeave
        If browserBusy = True Then pic_stop.Image = stop_image
        lbl_tooltip.Visible = False
    End Sub
    Private Sub pic_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_stop.Click
        browser2 = CType(TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
        browser2.Stop()
    End Sub
    Private Sub pic_refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_refresh.Click
        browser2 = CType(TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
        browser2.Refresh2()
    End Sub
    Private Sub pic_refresh_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_refresh.MouseDown
        pic_refresh.Image = refresh_image_click
    End Sub
    Private Sub pic_refresh_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_refresh.MouseEnter
        ' Refresh has no enabled or busy check, so it always shows the hot image on hover.
        pic_refresh.Image = refresh_image_hot
    End Sub
    Private Sub pic_refresh_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_refresh.MouseLeave
        pic_refresh.Image = refresh_image
        lbl_tooltip.Visible = False
    End Sub
End Class
