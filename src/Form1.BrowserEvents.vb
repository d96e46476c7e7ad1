#Region "Imports"
Imports System.IO
Imports mshtml
Imports Microsoft.Win32
Imports AxSHDocVw
#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Raised when a page finishes loading in any tab. It finds the page's host, decides whether
    ''' the password offer may run, and resets the selected tab's controls. It then either fills a
    ''' login armed by GoWebsiteLogin or, on the selected tab only, offers the Password or Form
    ''' Wizard.
    ''' </summary>
    Private Sub browser2_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent)
        'this functions handles everything that needs to happen when a web browser page has completly loaded.
        Dim currentBrowser2 As AxWebBrowser = CType(sender, AxWebBrowser) ' the browser whose page loaded, in any tab

        ' Replace strips every occurrence of the scheme, not just the prefix. A URL with neither
        ' scheme, such as a file path, leaves currentDomain2 unchanged from an earlier call.
        If currentBrowser2.LocationURL.ToLower.IndexOf("http://") > -1 Then
            currentDomain2 = currentBrowser2.LocationURL.Replace("http://", "")
        End If

        If currentBrowser2.LocationURL.ToLower.IndexOf("https://") > -1 Then
            currentDomain2 = currentBrowser2.LocationURL.Replace("https://", "")
        End If

        Domainindex = currentDomain2.IndexOf("/")

        If Domainindex > -1 Then
            currentDomain2 = currentDomain2.Remove(Domainindex, currentDomain2.Length - Domainindex)
        End If

        ' old_domain is one field for the whole form, shared by all tabs. The offer is armed only
        ' when this host differs from the last page completed in any tab, so further pages of the
        ' same site do not ask again.
        If currentDomain2 <> old_domain Then
            go_password = True
        Else
            go_password = False
        End If
        old_domain = currentDomain2

        ' Hosts the user declined are skipped. The array's first entry is Nothing, and VB string
        ' equality treats Nothing as an empty string, so that entry only matches an empty host.
        For X4 = 0 To noLogin.Length - 1 Step 1
            If currentDomain2 = noLogin(X4) Then
                go_password = False
            End If
        Next

        If currentDomain2 = "about:blank" Then
            go_password = False
        End If

        pic_stop.Image = LoadImagesModule.stop_image_grey 'disable stop button
        browserBusy = False
        pic_stop.Enabled = False
        ' browser2 is re-pointed at the selected tab's browser, which may not be currentBrowser2;
        ' the Else branch below compares the two.
        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        cb_address.Text = browser2.LocationURL 'get the current url
        browser2.Focus()
        textboxCounter = 0
        ' The login is filled only into a page of the host it was asked for; the offers are made only
        ' for the selected tab's page, which they fill.
        If goLogin AndAlso New UriBuilder(currentBrowser2.LocationURL).Host = newDomain Then 'go_login
            ' Both flags are cleared, so only the first text input gets the username and only the
            ' first password input gets the password.
            PasswordDone = False
            UsernameDone = False
            WebDoc = currentBrowser2.Document
            ' Only the first 100 input elements are looked at; the Nothing check below guards each
            ' slot.
            For X1 = 0 To 99 Step 1
                field = WebDoc.getElementsByTagName("input").item(X1)
                If field IsNot Nothing Then
                    ' The first text input anywhere on the page takes the username, whether it
                    ' comes before or after the password field.
                    If field.type = "text" And field IsNot Nothing And UsernameDone = False Then
                        field.value = PasswordWizardUsername
                        UsernameDone = True
                    End If
                    If field.type = "password" And PasswordDone = False Then
                        field.value = PasswordWizardPassword
                        PasswordDone = True
                    End If
                End If
            Next
            ' Cleared once a page of the requested host completes, so the credentials fill at most
            ' one page, even one with no matching inputs. Pages of other hosts leave the login
            ' armed.
            goLogin = False
        ElseIf go_password And currentBrowser2 Is browser2 Then
            PasswordFieldFound = False
            WebDoc = browser2.Document
            textboxCounter = 0
            For X1 = 0 To 99 Step 1
                field = WebDoc.getElementsByTagName("input").item(X1)
                If field IsNot Nothing Then
                    If field.type = "password" And PasswordFieldFound = False Then
                        PasswordFieldFound = True
                    End If
                    If field.type = "text" Then
                        textboxCounter += 1
                    End If
                End If
            Next
            ' The password offer needs a password input and fewer than 5 text inputs. A page with
            ' one password field and 2 text fields gets the offer; one with 13 text fields skips
            ' it and reaches the Form Wizard question below.
            If PasswordFieldFound = True And textboxCounter < 5 Then
                Timer1.Enabled = True
                response = MsgBox("Do you want the Password Wizard to fill in your username and password at this website?", MsgBoxStyle.YesNo)
                If response = MsgBoxResult.Yes Then
                    ' Yes runs the same handler as the Fill Password menu item, with no sender or
                    ' arguments.
                    CMFillPassword_Click(Nothing, Nothing)
                Else
                    ' ReDim to the current Length grows the array by one slot: Length 1 becomes
                    ' indexes 0 and 1. The host goes into the new last slot, so the loop above
                    ' skips it on later loads.
                    ReDim Preserve noLogin(noLogin.Length)
                    noLogin(noLogin.Length - 1) = currentDomain2
                    'write to nologin array
                End If
            End If
            ' More than 12 text inputs counts as a long form. The two questions cannot both be
            ' asked on one page, since one needs fewer than 5 text inputs and the other more than
            ' 12.
            If textboxCounter > 12 Then
                response = MsgBox("Do you want the Form Wizard to complete this form for you?", MsgBoxStyle.YesNo)
                If response = MsgBoxResult.Yes Then
                    pic_formwizard_Click(Nothing, Nothing)
                End If
            End If

        End If
        ' The progress bar goes back to zero on every completion, from any tab.
        ToolStripProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Raised before any navigation in any tab. In a popup window made by NewWindow2, the first
    ''' navigation is checked against the opener's host. A pending Backspace stop then cancels the
    ''' navigation, and the stop button, address box and focus are set for the selected tab.
    ''' </summary>
    Private Sub browser2_BeforeNavigate2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event)
        If possibleAd = True Then
            possibleAd = False

            If CStr(e.uRL).ToLower.IndexOf("http://") > -1 Then
                currentDomain3 = CStr(e.uRL).Replace("http://", "")
            End If

            If CStr(e.uRL).ToLower.IndexOf("https://") > -1 Then
                currentDomain3 = CStr(e.uRL).Replace("https://", "")
            End If

            Domainindex2 = currentDomain3.IndexOf("/")

            If Domainindex2 > -1 Then
                currentDomain3 = currentDomain3.Remove(Domainindex2, currentDomain3.Length - Domainindex2)
            End If

            ' Example: with opener host news.example.com, a popup asking for
            ' ads.example.net/banner gives ads.example.net, which differs, so the load is
            ' cancelled; news.example.com/story would load.
            If currentDomain3 <> old_domain Then
                e.cancel = True 'disable possible ad
            End If
        End If

        ' Bstop is set by PreFilterMessage on a Backspace key-down and cleared by other Backspace
        ' messages. While it is True, every navigation in every tab is cancelled.
        If Bstop = False Then
        Else
            e.cancel = True ' if we are stopping, then cancel this page.
        End If
        pic_stop.Image = LoadImagesModule.stop_image 'active stop image

        ' The address box shows only URLs containing "http" (case-sensitive), so a file path or
        ' about:blank leaves the typed text in place.
        eURL = e.uRL
        If eURL.IndexOf("http") > -1 Then
            cb_address.Text = e.uRL
        End If
        browserBusy = True
        pic_stop.Enabled = True
        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        browser2.Focus()
    End Sub

    ''' <summary>
    ''' Puts the stop button, busy flag and progress bar back to idle and refocuses the selected
    ''' tab's browser, like the reset in DocumentComplete.
    ''' </summary>
    Private Sub browser2_DownloadComplete(ByVal sender As Object, ByVal e As System.EventArgs)
        pic_stop.Image = LoadImagesModule.stop_image_grey 'disable stop button
        browserBusy = False
        pic_stop.Enabled = False
        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        ToolStripProgressBar1.Value = 0
        browser2.Focus()
    End Sub

    ''' <summary>
    ''' Records per tab whether Forward (1) or Back (2) can run, in arrays indexed by selectedTab.
    ''' TabStrip1_Click1 reads these arrays when a tab is clicked. The value goes under the selected
    ''' tab whichever browser raised the event, and other commands are ignored.
    ''' </summary>
    Private Sub browser2_CommandStateChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_CommandStateChangeEvent)

        Select Case e.command
            Case Is = "1" 'forward is activated
                ForwardButtonArray(selectedTab) = e.enable
                If e.enable = True Then
                    pic_forward.Image = LoadImagesModule.forward_image
                    pic_forward.Enabled = e.enable
                    ForwardToolStripMenuItem.Enabled = e.enable
                Else
                    pic_forward.Image = LoadImagesModule.forward_image_grey
                    pic_forward.Enabled = e.enable
                    ForwardToolStripMenuItem.Enabled = e.enable
                End If
            Case Is = "2" 'back is activated
                BackButtonArray(selectedTab) = e.enable
                If e.enable = True Then
                    pic_back.Image = LoadImagesModule.back_image
                    pic_back.Enabled = e.enable
                    BackToolStripMenuItem.Enabled = e.enable
                Else
                    pic_back.Image = LoadImagesModule.back_image_grey
                    pic_back.Enabled = e.enable
                    BackToolStripMenuItem.Enabled = e.enable
                End If
        End Select
    End Sub

    Private Sub browser2_DownloadBegin(ByVal sender As Object, ByVal e As System.EventArgs)
        pic_stop.Image = LoadImagesModule.stop_image 'active stop image
        browserBusy = True
        pic_stop.Enabled = True
    End Sub

    ''' <summary>
    ''' Three cases: with the blocker on and blocking all, the popup is cancelled. With the blocker
    ''' on but not blocking all, it opens in a new Form1 whose first navigation is checked as a
    ''' possible ad. With the blocker off, it opens in a new Form1 unchecked. Handing back the new
    ''' browser's Application object through e.ppDisp makes the popup load there.
    ''' </summary>
    Private Sub browser2_NewWindow2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow2Event)
        If PopupBlockerOn = True And BlockAllPopups = True Then
            e.cancel = True
        End If

        If PopupBlockerOn = True And BlockAllPopups = False Then
            keyValue = "Software\PelsaTra\SecurityBrowser"
            ' Without the key, or the right to write it (a user who is no administrator), the popup's
            ' window opens its home pages first.
            Try
                ' OpenSubKey returns Nothing for a missing key, so SetValue then throws into the
                ' empty catch.
                regVersion = Registry.LocalMachine.OpenSubKey(keyValue, True)
                regVersion.SetValue("Go1HomePage", "True")
                regVersion.Close()
            Catch ex As Exception
            End Try
            Dim window As New Form1
            ' The popup's window checks its first address against this page's domain.
            window.possibleAd = True
            window.old_domain = old_domain
            window.AxWebBrowser1.RegisterAsBrowser = True
            e.ppDisp = window.AxWebBrowser1.Application
            window.Visible = True
        End If

        ' With the blocker off, no possibleAd check is armed, so the popup loads whatever it asked
        ' for.
        If PopupBlockerOn = False Then
            Dim window As New Form1
            window.AxWebBrowser1.RegisterAsBrowser = True
            e.ppDisp = window.AxWebBrowser1.Application
            window.Visible = True
        End If
    End Sub

    Private Sub MYExnHandler(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
    End Sub

    Private Sub MYThreadHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
    End Sub

    Private Sub CMYahoo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMYahoo.Click
        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        browser2.Navigate2("http://mail.yahoo.com")
    End Sub

    ''' <summary>
    ''' The path is fixed; when Shell throws, for instance because the program is not there, the
    ''' catch reports it.
    ''' </summary>
    Private Sub CMOutlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMOutlook.Click
        Try
            Shell("C:\Program Files\Outlook Express\msimn.exe", , False)
        Catch ex As Exception
            MsgBox("Can not find outlook Express.")
        End Try
    End Sub

    Private Sub CMMSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMMSN.Click
        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        browser2.Navigate2("http://www.hotmail.com")
    End Sub

    ''' <summary>
    ''' The guards keep the value in 0 to 100 and rule out division by zero when progressMax is 0.
    ''' Example: progress 250 of 1000 gives 0.25 * 100 = 25.
    ''' </summary>
    Private Sub browser2_ProgressChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_ProgressChangeEvent)
        If e.progressMax > 0 AndAlso e.progress >= 0 AndAlso e.progress <= e.progressMax Then
            ToolStripProgressBar1.Value = (e.progress / e.progressMax) * 100
        End If
    End Sub

    Private Sub browser2_StatusTextChange(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent)
        StatusBarPanelURL.Text = e.text
    End Sub

    Private Sub pic_password_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_password.Click
        pic_password.Image = LoadImagesModule.password_wizard_image_hot
        position.X = 29
        position.Y = 24
        ContextMenuPassword.Show(pic_password, position)
    End Sub

    Private Sub pic_password_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_password.MouseEnter
        pic_password.Image = LoadImagesModule.password_wizard_image_hot
    End Sub

    Private Sub pic_password_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_password.MouseLeave
        pic_password.Image = LoadImagesModule.password_wizard_image
        lbl_tooltip.Visible = False
    End Sub

    Private Sub pic_password_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_password.MouseMove
        lbl_tooltip.Left = pic_password.Left + e.X + 15
        lbl_tooltip.Top = pic_password.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Password Wizard"
    End Sub

    Public Sub GoWebsiteLogin(ByVal URL As String, ByVal username As String, ByVal password As String)

        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        browser2.Navigate2(URL)
        newDomain = New UriBuilder(URL).Host
        goLogin = True
        PasswordWizardUsername = username
        PasswordWizardPassword = password
    End Sub

    Private Sub CMViewPasswords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMViewPasswords.Click
        Call (New Settings).openPasswordTab(Me)
    End Sub

    ''' <summary>
    ''' Reads the current values of the first text input and first password input on browser2's
    ''' page. It hands them, with the page's URL and title, to EditNewPassword; a value with no
    ''' matching input passes as Nothing.
    ''' </summary>
    Private Sub CMNewPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMNewPassword.Click
        'add new password
        'have to get username and password
        Dim t_username, t_password As String

        PasswordDone = False
        UsernameDone = False
        WebDoc = browser2.Document
        For X1 = 0 To 99 Step 1
            field = WebDoc.getElementsByTagName("input").item(X1)
            If field IsNot Nothing Then
                If field.type = "text" And Not field Is Nothing And UsernameDone = False Then
                    t_username = field.value
                    UsernameDone = True
                End If
                If field.type = "password" And PasswordDone = False Then
                    t_password = field.value
                    PasswordDone = True
                End If
            End If
        Next
        Call (New EditNewPassword).addNewPassword(browser2.LocationURL, t_username, t_password, browser2.LocationName)
    End Sub

    ''' <summary>
    ''' Writes username and password into the first text input and first password input of
    ''' browser2's page, using the same scan DocumentComplete uses for an armed login. browser2 must
    ''' already point at the page to fill.
    ''' </summary>
    Friend Sub LoginPassword(ByVal username As String, ByVal password As String)
        PasswordDone = False
        UsernameDone = False
        WebDoc = browser2.Document
        For X1 = 0 To 99 Step 1
            field = WebDoc.getElementsByTagName("input").item(X1)
            If field IsNot Nothing Then
                If field.type = "text" And Not field Is Nothing And UsernameDone = False Then
                    field.value = username
                    UsernameDone = True
                End If
                If field.type = "password" And PasswordDone = False Then
                    field.value = password
                    PasswordDone = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads every saved record from precords.txt and finds those whose URL equals the selected
    ''' tab's URL exactly. With no match it offers to create a record, with one it fills the page,
    ''' and with several it lists them all in ChoosePassword.
    ''' </summary>
    Private Sub CMFillPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMFillPassword.Click
        Dim password, username As String
        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        ' FileMode.Open throws if the file does not exist, and nothing here catches it.
        fs = New FileStream(installFolder & "precords.txt", FileMode.Open)
        sr = New StreamReader(fs)
        ' Each record is four lines, each passed through convertString2; reading stops when it
        ' returns Nothing.
        EndOfFile = convertString2(sr.ReadLine())


        ' Each array starts with one slot, so the first record fits without a ReDim; later records
        ' grow all four arrays together to index X2.
        Dim locationurls(0), usernames(0), passwords(0), locationnames(0) As String
        Dim ArrayPointers(0) As Int16
        Dim X2, pointer As Int16
        ' pointer stays -1 when no record matches; otherwise it ends as the last index of
        ' ArrayPointers.
        pointer = -1

        X2 = 0
        If EndOfFile IsNot Nothing Then
            locationurls(X2) = EndOfFile
            EndOfFile = convertString2(sr.ReadLine())
            usernames(X2) = EndOfFile

            EndOfFile = convertString2(sr.ReadLine())
            passwords(X2) = EndOfFile

            EndOfFile = convertString2(sr.ReadLine())
            locationnames(X2) = EndOfFile
        End If

        ' VB compares a string with Nothing as if Nothing were empty, so an empty fourth line ends
        ' the loop just as Nothing does.
        While EndOfFile <> Nothing
            ' X2 rises before the read, and a Nothing URL line leaves the loop before any ReDim.
            ' Example: 8 lines fill X2 0 and 1, the 9th read returns Nothing with X2 at 2, and the
            ' arrays keep length 2.
            X2 += 1
            EndOfFile = convertString2(sr.ReadLine())
            If EndOfFile Is Nothing Then
                Exit While
            End If
            ReDim Preserve locationurls(X2)
            locationurls(X2) = EndOfFile
            EndOfFile = convertString2(sr.ReadLine())
            ReDim Preserve usernames(X2)
            usernames(X2) = EndOfFile

            EndOfFile = convertString2(sr.ReadLine())
            ReDim Preserve passwords(X2)
            passwords(X2) = EndOfFile

            EndOfFile = convertString2(sr.ReadLine())
            ReDim Preserve locationnames(X2)
            locationnames(X2) = EndOfFile
        End While
        fs.Close()
        sr.Close()

        ' Matching is on the whole URL, so a different query string or trailing slash counts as
        ' another site. Indexes are Int16, which holds values up to 32767.
        For X2 = 0 To locationurls.Length - 1 Step 1
            If locationurls(X2) = browser2.LocationURL Then
                pointer += 1
                ReDim Preserve ArrayPointers(pointer)
                ArrayPointers(pointer) = X2
            End If
        Next

        ' With no match, Yes reads the page's first text and password values and saves them as a
        ' new record; No leaves without filling anything.
        If pointer < 0 Then
            response = MsgBox("No password record was found for this website. Do you wish to create one?", MsgBoxStyle.YesNo)
            If response = MsgBoxResult.Yes Then
                PasswordDone = False
                UsernameDone = False
                WebDoc = browser2.Document
                For X1 = 0 To 99 Step 1
                    field = WebDoc.getElementsByTagName("input").item(X1)
                    If field IsNot Nothing Then
                        If field.type = "text" And Not field Is Nothing And UsernameDone = False Then
                            username = field.value
                            UsernameDone = True
                        End If
                        If field.type = "password" And PasswordDone = False Then
                            password = field.value
                            PasswordDone = True
                        End If
                    End If
                Next
                Call (New EditNewPassword).addNewPassword(browser2.LocationURL, username, password, browser2.LocationName)
            Else
                Exit Sub
            End If
        ElseIf ArrayPointers.Length = 1 Then
            ' The arrays hold a record's lines in file order (url, name, username, password), so the
            ' username is in passwords and the password in locationnames, as the results below use them.
            LoginPassword(passwords(ArrayPointers(0)), locationnames(ArrayPointers(0)))
            Exit Sub
        Else
            ' With several matches, each row shows the record's second line, URL, username and
            ' password in that order, following the line order noted above.
            Dim dialogue As New ChoosePassword
            Dim results(3) As String
            Dim item As ListViewItem
            For X2 = 0 To ArrayPointers.Length - 1 Step 1
                results(0) = usernames(ArrayPointers(X2))
                results(1) = locationurls(ArrayPointers(X2))
                results(2) = passwords(ArrayPointers(X2))
                results(3) = locationnames(ArrayPointers(X2))
                item = New ListViewItem(results)
                dialogue.lv_records.Items.Add(item)
            Next
            ' ShowDialog blocks until the dialog closes; this method does nothing with its result.
            dialogue.ShowDialog()
            'if it finds more than 1
        End If


    End Sub

    Private Sub pic_password_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_password.MouseDown
        pic_password.Image = LoadImagesModule.password_wizard_image_click
    End Sub

    Private Sub pic_password_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_password.MouseUp
        pic_password.Image = LoadImagesModule.password_wizard_image_hot
    End Sub

    Private Sub pic_news_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_news.MouseDown
        pic_news.Image = LoadImagesModule.news_image_click
    End Sub

    Private Sub pic_news_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_news.MouseUp
        pic_news.Image = LoadImagesModule.news_image_hot
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Adds a tab with a fresh browser whose events all go to this form's handlers, which find
    ''' their tab through sender or selectedTab. gohome is set before the page is selected, so
    ''' TabStrip1_SelectionChanged sends the new tab to a home page.
    ''' </summary>
    Friend Sub BrowserTabToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowserTabToolStripMenuItem.Click
        tabpage = New ActiproSoftware.UIStudio.TabStrip.TabStripPage()
        tabpage.Text = "Loading..."
        TabStrip1.Controls.Add(tabpage)
        browser2 = New AxSHDocVw.AxWebBrowser
        AddHandler browser2.DocumentComplete, AddressOf Me.browser2_DocumentComplete
        AddHandler browser2.BeforeNavigate2, AddressOf Me.browser2_BeforeNavigate2
        AddHandler browser2.CommandStateChange, AddressOf Me.browser2_CommandStateChange
        AddHandler browser2.DownloadBegin, AddressOf Me.browser2_DownloadBegin
        AddHandler browser2.NewWindow2, AddressOf Me.browser2_NewWindow2
        AddHandler browser2.DownloadComplete, AddressOf Me.browser2_DownloadComplete
        AddHandler browser2.ProgressChange, AddressOf Me.browser2_ProgressChange
        AddHandler browser2.StatusTextChange, AddressOf Me.browser2_StatusTextChange
        AddHandler browser2.ControlRemoved, AddressOf Me.browser2_ControlRemoved
        AddHandler browser2.WindowSetHeight, AddressOf Me.browser2_WindowSetHeight
        AddHandler browser2.WindowSetWidth, AddressOf Me.browser2_WindowSetWidth
        AddHandler browser2.OnToolBar, AddressOf Me.browser2_OnToolBar
        AddHandler browser2.OnMenuBar, AddressOf Me.browser2_OnMenuBar
        AddHandler browser2.WindowSetResizable, AddressOf Me.browser2_WindowSetResizable
        AddHandler browser2.TitleChange, AddressOf Me.browser2_TitleChange
        tabpage.Controls.Add(browser2)
        ' The BeginInit and EndInit pair runs after the control is placed in its tab, so it
        ' already has a parent when the ActiveX control is initialised.
        DirectCast(browser2, System.ComponentModel.ISupportInitialize).BeginInit()
        DirectCast(browser2, System.ComponentModel.ISupportInitialize).EndInit()
        TabStrip1.Width = Me.Width - 2
        TabStrip1.Height = Me.Height - 20
        TabStrip1.Left = 0
        browser2.Top = 0
        browser2.Left = 0
        browser2.Width = TabStrip1.Width - 5
        browser2.Height = TabStrip1.Height - 156
        gohome = True
        TabStrip1.SelectedPage = tabpage
        ' ReDim Preserve up to selectedTab keeps each tab's flags and makes selectedTab a valid
        ' index. New slots start False, so Back and Forward show disabled until the browser
        ' reports otherwise.
        ReDim Preserve BackButtonArray(selectedTab)
        ReDim Preserve ForwardButtonArray(selectedTab)
    End Sub


    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        browser2.Navigate2(OpenFileDialog1.FileName)
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        browser2.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINT, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_PROMPTUSER, "", "")
    End Sub

    ''' <summary>
    ''' Tab 0 is never closed, so at least one tab stays. The browser is disposed before its page is
    ''' removed from TabStrip1.
    ''' </summary>
    Private Sub CloseBrowserTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBrowserTabToolStripMenuItem.Click
        selectedTab = TabStrip1.SelectedIndex
        If selectedTab > 0 Then
            browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
            browser2.Dispose()
            TabStrip1.Controls.RemoveAt(selectedTab)

            System.GC.Collect()
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        UserClosing()
    End Sub

    'Then we go back and create browser utilities: back, forward, home, stop, and refresh

    Private Sub ForwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForwardToolStripMenuItem.Click
        ' Acts on whichever browser browser2 last pointed to, without re-reading the selected tab
        ' as the other menu items do.
        browser2.GoForward()
    End Sub

    Private Sub StopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopToolStripMenuItem.Click
        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        browser2.Stop()
    End Sub

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        browser2 = TabStrip1.Controls.Item(selectedTab).Controls.Item(0)
        browser2.Refresh2()
    End Sub

End Class
