' Handles Form1's menu commands, toolbar image feedback, tab switching, keyboard filtering, window
' closing, and the resize and title events of the embedded web browsers. Each tab page of
' TabStrip1 holds an AxWebBrowser as its first child control. Most handlers use selectedTab to
' read that control into the shared browser2 field before acting, so selectedTab must be current.
' PreFilterMessage sees application messages before they are dispatched; it can swallow keys or
' turn a close-button click into a call to UserClosing. UserClosing works with Form1_FormClosing
' and the closeAsked flag so the user is asked once before the form closes. The toolbar and
' menubar flags set by the browser's bar events decide which layout is used when a page sets the
' window height.
Imports System.io
Imports System.net
Imports Microsoft.Win32
Imports AxSHDocVw
Imports mshtml
Imports System.Web.Mail
Imports System.security.cryptography
Imports AxInetCtlsObjects
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Shows the current page's source: the text fetched from the tab's URL through AxInet1 is
    ''' written to temp.txt in installFolder, then opened in Notepad. installFolder is joined to the
    ''' file name with no separator added, so it must end with one.
    ''' </summary>
    Private Sub SourceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SourceToolStripMenuItem.Click
        browser2 = CType(Me.TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
        Dim s As String
        ' OpenURL fetches the page again by its URL rather than reading the loaded document, so
        ' the text is what the server returns for that address now.
        s = AxInet1.OpenURL(browser2.LocationURL)
        ' Deleting first and then using FileMode.Create means each call replaces the previous
        ' temp.txt.
        If File.Exists(installFolder & "temp.txt") Then
            File.Delete(installFolder & "temp.txt")
        End If
        fs = New FileStream(installFolder & "temp.txt", FileMode.Create)
        sw = New StreamWriter(fs)
        sw.Write(s)
        ' The writer is closed before the stream it wraps, so the text is flushed before Notepad
        ' opens the file.
        sw.Close()
        fs.Close()
        Try
            ' Spins until AxInet1 reports that it has finished, and only then launches Notepad.
            Do While AxInet1.StillExecuting
            Loop
            ' Shell with Wait set to False returns at once; a failure to start Notepad at this
            ' fixed path is reported by the message below.
            Shell("C:\windows\notepad.exe " & installFolder & "temp.txt", AppWinStyle.NormalFocus, False, -1)
        Catch ex As Exception
            MsgBox("Can not find Notepad.")
        End Try
    End Sub

    ''' <summary>
    ''' Prefills the Favorites dialog with the selected tab's page name and URL, then shows the
    ''' dialog modally.
    ''' </summary>
    Private Sub AddToFavoritesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddToFavoritesToolStripMenuItem.Click
        browser2 = CType(Me.TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
        Dim cust As New Favorites()
        cust.AddName(browser2.LocationName, browser2.LocationURL)
        cust.ShowDialog()
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        Dim cust As New Settings()
        ' Passing Me makes Form1 the owner of the dialog.
        cust.ShowDialog(Me)
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click

    End Sub

    Private Sub BackToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackToolStripMenuItem.Click
        ' Acts on whichever browser browser2 last pointed to; the tab-change and click handlers
        ' keep it on the selected tab.
        browser2.GoBack()
    End Sub

    ''' <summary>
    ''' Clicking the tab strip refocuses the selected browser. It also syncs the Back and Forward
    ''' images and menu items with that tab's entries in BackButtonArray and ForwardButtonArray.
    ''' </summary>
    Private Sub TabStrip1_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabStrip1.Click
        browser2 = CType(Me.TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
        browser2.Focus()
        '############forward buttons############
        If ForwardButtonArray(selectedTab) = True Then
            Me.pic_forward.Image = forward_image
            Me.pic_forward.Enabled = True
            Me.ForwardToolStripMenuItem.Enabled = True
        Else
            Me.pic_forward.Image = forward_image_grey
            Me.pic_forward.Enabled = False
            Me.ForwardToolStripMenuItem.Enabled = False
        End If
        '############back buttons############
        If BackButtonArray(selectedTab) = True Then
            Me.pic_back.Image = back_image
            Me.pic_back.Enabled = True
            Me.BackToolStripMenuItem.Enabled = True
        Else
            Me.pic_back.Image = back_image_grey
            Me.pic_back.Enabled = False
            Me.BackToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub TabStrip1_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles TabStrip1.ControlRemoved

    End Sub

    Private Sub browser2_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles browser2.ControlRemoved
    End Sub

    Private Sub TabStrip1_SelectionChanged(ByVal sender As Object, ByVal e As ActiproSoftware.UIStudio.TabStrip.TabStripPageEventArgs) Handles TabStrip1.SelectionChanged
        ' selectedTab is stored as a Short; every later Controls(selectedTab) lookup depends on
        ' it.
        selectedTab = CShort(Me.TabStrip1.SelectedIndex)
        Try
            ' Resizes the strip to fit the form, then fits the browser to the strip. The 156 gap
            ' is the same one WindowSetHeight leaves when both bars show, so a strip 600 high
            ' gives a browser 444 high.
            TabStrip1.Width = Me.Width - 2
            TabStrip1.Height = Me.Height - 20
            TabStrip1.Left = 0
            browser2 = CType(Me.TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
            browser2.Top = 0
            browser2.Left = 0
            browser2.Width = TabStrip1.Width - 5
            browser2.Height = TabStrip1.Height - 156
            browser2.Focus()
            ' Errors while laying out or reading the new tab are swallowed, so a tab without a
            ' browser leaves the address box unchanged.
            cb_address.Text = browser2.LocationURL
        Catch ex As Exception
        End Try
        ' gohome is a one-shot request: it is cleared after one navigation attempt, even if that
        ' attempt failed.
        If gohome = True Then
            Try
                ' Picks the home page from the counter: homepageCounter 2 gives homepage2, 3 gives
                ' homepage3, and 4 and 5 work the same way. Any other value, such as 1 or 6, falls
                ' back to homepage1.
                Select Case homepageCounter - 2
                    Case Is = 0
                        browser2.Navigate2(homepage2)
                    Case Is = 1
                        browser2.Navigate2(homepage3)
                    Case Is = 2
                        browser2.Navigate2(homepage4)
                    Case Is = 3
                        browser2.Navigate2(homepage5)
                    Case Else
                        browser2.Navigate2(homepage1)
                End Select
            Catch ex As Exception
            End Try
            gohome = False
        End If
    End Sub

    ''' <summary>
    ''' Each MouseUp handler swaps in its button's hot image, since the pointer is still over the
    ''' button; refresh and favorites get their plain images instead.
    ''' </summary>
    Private Sub pic_back_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_back.MouseUp
        pic_back.Image = back_image_hot
    End Sub

    Private Sub pic_forward_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_forward.MouseUp
        pic_forward.Image = forward_image_hot
    End Sub

    Private Sub pic_stop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_stop.MouseUp
        pic_stop.Image = stop_image_hot
    End Sub

    Private Sub pic_refresh_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_refresh.MouseUp
        pic_refresh.Image = refresh_image
    End Sub

    Private Sub pic_home_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_home.MouseUp
        pic_home.Image = home_image_hot
    End Sub

    Private Sub StatusStrip1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles StatusStrip1.Paint
        ' Draw black line across status strip.
        e.Graphics.DrawLine(blackPen, 0, 0, StatusStrip1.Width, 0)
    End Sub

    Private Sub pic_print_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_print.MouseUp
        pic_print.Image = print_image_hot
    End Sub

    Private Sub pic_history_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_history.MouseUp
        pic_history.Image = history_image_hot
    End Sub

    Private Sub pic_favorites_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_favorites.MouseUp
        pic_favorites.Image = favorites_image
    End Sub

    Private Sub pic_email_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_email.MouseUp
        pic_email.Image = mail_image_hot
    End Sub

    Private Sub pic_formwizard_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_formwizard.MouseUp
        pic_formwizard.Image = form_wizard_image_hot
    End Sub

    Private Sub pic_music_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_music.MouseUp
        pic_music.Image = music_image_hot
    End Sub

    ''' <summary>
    ''' Weather is the only button that shows a pressed image on MouseDown; MouseUp replaces it with
    ''' the hot image.
    ''' </summary>
    Private Sub pic_weather_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_weather.MouseDown
        pic_weather.Image = weather_image_click
    End Sub

    Private Sub pic_weather_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_weather.MouseUp
        pic_weather.Image = weather_image_hot
    End Sub

    Private Sub pic_games_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_games.MouseUp
        pic_games.Image = games_image_hot
    End Sub

    Private Sub pic_mediaPlayer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_mediaPlayer.MouseUp
        pic_mediaPlayer.Image = cd_image_hot
    End Sub

    Private Sub pic_messenger_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_messenger.MouseUp
        pic_messenger.Image = messenger_image_hot
    End Sub

    ''' <summary>
    ''' This handler also serves Ctrl+F: PreFilterMessage calls it with Nothing arguments.
    ''' </summary>
    Private Sub FindOnThisPagectlFToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindOnThisPagectlFToolStripMenuItem.Click
        Dim cust As New Find()
        cust.ShowDialog()
    End Sub

    '-------------------------------------------------------
    ' catch Apps keys: 0xAA to 0xB9     (under Win2000 only)  
    ' see:http://msdn.microsoft.com/library/en-us/winui/winui/windowsuserinterface/userinput/keyboardinput/virtualkeycodes.asp
    Friend Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        ' Static keeps the Ctrl state between calls. It turns True on the Ctrl key-down message
        ' and False on any other message carrying the Ctrl key code, such as its key-up.
        Static CTRL As Boolean
        ' The key code is taken from WParam for every message, before the message type is checked.
        Dim key As Keys = m.WParam.ToInt32 And Keys.KeyCode

        ' check for a click on the close button of my Form's Window ----------
        ' PreFilter Message TRAPS ALL windows Messages for our APP
        ' we might get also other Msgs from other Window than from our UI
        If m.HWnd = CType(mainHwnd, IntPtr) Then
            ' Returning True swallows the message, so the window's normal close never starts and
            ' UserClosing decides instead.
            If m.WParam = CType(20, IntPtr) And m.Msg = &HA1 Then
                UserClosing()
                Return True
            End If
        End If

        ' detect F5 and set Refresh ------------------
        If m.WParam = CType(Keys.F5, IntPtr) And m.Msg = &H100 Then
            ' Returning True after the refresh keeps F5 from also reaching the browser.
            pic_refresh_Click(Nothing, Nothing) ' mimic click on toolstripbutton
            Return True
        End If

        ' catch Browser specific key pressed ---------
        Select Case key
            ' Every dedicated browser key is swallowed here, so none of them reaches a tab.
            Case Keys.BrowserBack
                Return True
            Case Keys.BrowserFavorites
                Return True
            Case Keys.BrowserForward
                Return True
            Case Keys.BrowserHome
                Return True
            Case Keys.BrowserRefresh
                Return True
            Case Keys.BrowserSearch
                Return True
            Case Keys.BrowserStop
                Return True

            Case Keys.Back
                ' catch Backspace key down
                If (m.Msg = &H100) Then Bstop = True Else Bstop = False
            Case Keys.ControlKey
                ' <Ctrl> key exist any state is passed
                If (m.Msg = &H100) Then CTRL = True Else CTRL = False
            Case Keys.P
                ' Ctrl+P is swallowed; a plain P falls through and the function returns False.
                If CTRL Then
                    Return True
                Else

                End If
            Case Keys.F
                If CTRL Then
                    ' replace Find On This Page <Ctrl-F> turn on 4.1 special find page dialog
                    FindOnThisPagectlFToolStripMenuItem_Click(Nothing, Nothing)
                    Return True
                Else
                End If

            ' Any other key passes through unless it arrives as the &H104 message, which is
            ' swallowed. Ending without a Return makes the function return False, so the message
            ' is dispatched normally.
            Case Else
                If (m.Msg = &H104) Then
                    Return True ' absort clicking on ALT+
                End If

        End Select
    End Function

    Private Sub OnlineHelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnlineHelpToolStripMenuItem.Click
        browser2 = CType(Me.TabStrip1.Controls(selectedTab).Controls(0), AxWebBrowser)
        ' Loads helpFile in the selected tab rather than in a separate window.
        browser2.Navigate2(helpFile)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim cust As New About()
        cust.ShowDialog()
    End Sub

    ' Set once UserClosing has let the window close, so the close it starts asks nothing more.
    Private closeAsked As Boolean

    ''' <summary>
    ''' Closes without asking when Go1HomePage holds the string "True"; otherwise it asks, and a No
    ''' leaves the form open. closeAsked is set before Close so that the FormClosing raised by Close
    ''' skips the question.
    ''' </summary>
    Private Sub UserClosing()
        If Go1HomePage = "True" Then
            closeAsked = True
            Me.Close()
        Else
            response = MsgBox("Are you sure you want to close Security Browser?", MsgBoxStyle.YesNo)
            If response = vbYes Then ' User chose Yes.
                closeAsked = True
                Me.Close()
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' Title-bar closes that UserClosing has not approved are cancelled, and UserClosing is queued
    ''' with BeginInvoke. The question then runs after this event returns, and its own Close call
    ''' starts a fresh, approved close.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user's close from the title bar follows UserClosing's rule, after this event.
        If e.CloseReason = CloseReason.UserClosing And Not closeAsked Then
            e.Cancel = True
            BeginInvoke(New MethodInvoker(AddressOf UserClosing))
            Exit Sub
        End If
        ' Past the check the form is closing for good, so its controls are disposed here and a
        ' garbage collection is forced.
        ws.Dispose()
        TabStrip1.Dispose()
        pic_forward.Dispose()
        pic_back.Dispose()
        pic_stop.Dispose()
        pic_refresh.Dispose()
        pic_home.Dispose()
        MenuStrip1.Dispose()
        pic_print.Dispose()
        pic_history.Dispose()
        pic_favorites.Dispose()
        pic_email.Dispose()
        pic_music.Dispose()
        pic_weather.Dispose()
        pic_games.Dispose()
        pic_mediaPlayer.Dispose()
        pic_messenger.Dispose()
        pic_formwizard.Dispose()
        pic_news.Dispose()
        Panel1.Dispose()
        Label1.Dispose()
        Label2.Dispose()
        lbl_tooltip.Dispose()
        browser2.Dispose()
        cb_search.Dispose()
        cb_address.Dispose()
        btn_go.Dispose()
        btn_search.Dispose()
        GC.Collect()

    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    ''' <summary>
    ''' Lays out the form for the height a page asks for. Which of the four cases runs depends on
    ''' MenubarVisible and ToolbarVisible, set earlier by the OnMenuBar and OnToolBar events.
    ''' </summary>
    Private Sub browser2_WindowSetHeight(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_WindowSetHeightEvent)
        browser2.Height = e.height
        If MenubarVisible = False And ToolbarVisible = False Then
            ' With neither bar shown, the strip moves to the top and the form is 75 taller than
            ' the requested browser height.
            MenuStrip1.Visible = False
            Panel1.Visible = False
            TabStrip1.Top = 0
            Me.Height = browser2.Height + 75
        End If
        If MenubarVisible = True And ToolbarVisible = False Then
            ' When a bar is shown, the browser height comes from the strip rather than from
            ' e.height. With only the menubar and a strip 500 high, the browser is 422 high and
            ' the form 521.
            browser2.Height = TabStrip1.Height - 78
            MenuStrip1.Visible = True
            Panel1.Visible = False
            TabStrip1.Top = MenuStrip1.Height + 1
            Me.Height = browser2.Height + 99
        End If
        If MenubarVisible = False And ToolbarVisible = True Then
            browser2.Height = TabStrip1.Height - 128
            MenuStrip1.Visible = False
            Panel1.Top = 0
            Panel1.Visible = True
            TabStrip1.Top = Panel1.Height + 1
            Me.Height = browser2.Height + 149
        End If
        If MenubarVisible = True And ToolbarVisible = True Then
            browser2.Height = TabStrip1.Height - 156
            MenuStrip1.Visible = True
            Panel1.Visible = True
            TabStrip1.Top = MenuStrip1.Height + Panel1.Height + 2
            Me.Height = browser2.Height + 177
        End If
    End Sub

    ''' <summary>
    ''' Records whether the page wants the toolbar; the next WindowSetHeight uses this flag, and
    ''' OnMenuBar below does the same for the menubar.
    ''' </summary>
    Private Sub browser2_OnToolBar(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_OnToolBarEvent)
        If e.toolBar = True Then
            ToolbarVisible = True
        Else
            ToolbarVisible = False
        End If
    End Sub

    Private Sub browser2_OnMenuBar(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_OnMenuBarEvent)
        If e.menuBar = True Then
            MenubarVisible = True
        Else
            MenubarVisible = False
        End If
    End Sub

    ''' <summary>
    ''' The form's width is set to the requested browser width, with no allowance for borders.
    ''' </summary>
    Private Sub browser2_WindowSetWidth(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_WindowSetWidthEvent)
        browser2.Width = e.width
        Me.Width = browser2.Width
    End Sub

    ''' <summary>
    ''' Lets the page decide whether the form can be resized, and records that choice in
    ''' WindowResizable.
    ''' </summary>
    Private Sub browser2_WindowSetResizable(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_WindowSetResizableEvent)

        If e.resizable = True Then
            WindowResizable = True
            Me.FormBorderStyle = FormBorderStyle.Sizable
        Else
            WindowResizable = False
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
        End If
    End Sub

    ''' <summary>
    ''' Labels the tab that owns the browser raising the event, which need not be the selected tab.
    ''' The scan starts at index 0 and stops at the first page whose controls contain that browser.
    ''' </summary>
    Private Sub browser2_TitleChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_TitleChangeEvent)
        Dim x As Integer
        Dim currentBrowser2 As AxWebBrowser
        currentBrowser2 = CType(sender, AxWebBrowser)
        x = 0
        Do Until TabStrip1.Controls(x).Controls.Contains(currentBrowser2)
            x = x + 1
        Loop
        doc = CType(currentBrowser2.Document, HTMLDocument)
        ' Labels over 30 characters are cut: a 45-character title keeps its first 30 characters
        ' plus "...", 33 characters in all.
        If doc.title.Length > 30 Then
            TabStrip1.Controls(x).Text = doc.title.Remove(30, doc.title.Length - 30) & "..."
        Else
            TabStrip1.Controls(x).Text = doc.title
        End If

        ' An empty title is replaced by the document URL, trimmed the same way.
        If doc.title = "" Then
            If doc.url.Length > 30 Then
                TabStrip1.Controls(x).Text = doc.url.Remove(30, doc.url.Length - 30) & "..."
            Else
                TabStrip1.Controls(x).Text = doc.url
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each of these four items creates a fresh Settings form and calls openTab with its own page
    ''' index, from 1 for the popup blocker to 4 for the password wizard.
    ''' </summary>
    Private Sub PopupBlockerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupBlockerToolStripMenuItem.Click
        Dim cust As New Settings()
        cust.openTab(1)
    End Sub

    Private Sub HistoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HistoryToolStripMenuItem.Click
        Dim cust As New Settings()
        cust.openTab(2)
    End Sub

    Private Sub FormWizardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormWizardToolStripMenuItem.Click
        Dim cust As New Settings()
        cust.openTab(3)
    End Sub

    Private Sub PasswordWizardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasswordWizardToolStripMenuItem.Click
        Dim cust As New Settings()
        cust.openTab(4)
    End Sub
End Class
