Imports ActiproSoftware.UIStudio.Dock
Imports mshtml
Imports ActiproSoftware.UIStudio.TabStrip
Imports AxSHDocVw.AxWebBrowser
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Reads the StartPage1 value from the program's key under HKEY_LOCAL_MACHINE, opened
    ''' read-only, and loads it into the browser of the selected tab. When the key is missing,
    ''' homepage1 keeps whatever value it already held. When only the value is missing, GetValue
    ''' returns the "" default.
    ''' </summary>
    Private Sub pic_home_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_home.Click
        keyValue = "Software\PelsaTra\SecurityBrowser"
        regVersion = Registry.LocalMachine.OpenSubKey(keyValue, False)
        If Not regVersion Is Nothing Then
            homepage1 = regVersion.GetValue("StartPage1", "")
            regVersion.Close()
        End If

        ' The browser is taken as the first child control of the tab page at index selectedTab.
        ' Every toolbar action below finds it the same way, so each relies on a tab page's browser
        ' being its first child.
        browser2 = TabStrip1.Controls(selectedTab).Controls(0)
        browser2.Navigate2(homepage1)
    End Sub

    ''' <summary>
    ''' Each button uses three images: the click image on MouseDown, the hot image on MouseEnter,
    ''' and the plain image on MouseLeave.
    ''' </summary>
    Private Sub pic_home_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_home.MouseDown
        pic_home.Image = home_image_click
    End Sub

    Private Sub pic_home_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_home.MouseEnter
        pic_home.Image = home_image_hot
    End Sub

    Private Sub pic_home_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_home.MouseLeave
        ' Restores the plain image and hides lbl_tooltip. One label serves as the tooltip for
        ' every button, so leaving any button hides whichever text it shows.
        pic_home.Image = home_image
        lbl_tooltip.Visible = False
    End Sub

    ''' <summary>
    ''' Places the tooltip 15 pixels right of and below the pointer. e.X and e.Y are relative to the
    ''' picture box, so adding pic_back.Left and Top turns them into the parent's coordinates. For
    ''' example, with Left 100 and e.X 10, the label's Left is 125.
    ''' </summary>
    Private Sub pic_back_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_back.MouseMove
        lbl_tooltip.Left = pic_back.Left + e.X + 15
        lbl_tooltip.Top = pic_back.Top + e.Y + 15
        lbl_tooltip.Visible = True
        ' The text is set again on every move because the other buttons write their own text into
        ' the same label.
        lbl_tooltip.Text = "Back"
    End Sub

    Private Sub pic_print_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_print.MouseDown
        pic_print.Image = print_image_click
    End Sub

    Private Sub pic_print_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_print.MouseEnter
        pic_print.Image = print_image_hot
    End Sub

    Private Sub pic_print_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_print.MouseLeave
        pic_print.Image = print_image
        lbl_tooltip.Visible = False
    End Sub

    Private Sub pic_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_print.Click
        browser2 = TabStrip1.Controls(selectedTab).Controls(0)
        ' ExecWB with OLECMDID_PRINT and PROMPTUSER opens the print dialog for the selected tab's
        ' page rather than printing at once. The two empty strings fill the unused in and out
        ' arguments.
        browser2.ExecWB(SHDocVw.OLECMDID.OLECMDID_PRINT, SHDocVw.OLECMDEXECOPT.OLECMDEXECOPT_PROMPTUSER, "", "")
    End Sub
    Private Sub pic_forward_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_forward.MouseMove
        lbl_tooltip.Left = pic_forward.Left + e.X + 15
        lbl_tooltip.Top = pic_forward.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Forward"
    End Sub

    Private Sub pic_stop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_stop.MouseMove
        lbl_tooltip.Left = pic_stop.Left + e.X + 15
        lbl_tooltip.Top = pic_stop.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Stop"
    End Sub

    Private Sub pic_refresh_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_refresh.MouseMove
        lbl_tooltip.Left = pic_refresh.Left + e.X + 15
        lbl_tooltip.Top = pic_refresh.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Refresh"
    End Sub

    Private Sub pic_home_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_home.MouseMove
        lbl_tooltip.Left = pic_home.Left + e.X + 15
        lbl_tooltip.Top = pic_home.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Home"
    End Sub

    Private Sub pic_print_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_print.MouseMove
        lbl_tooltip.Left = pic_print.Left + e.X + 15
        lbl_tooltip.Top = pic_print.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Print"
    End Sub

    Private Sub pic_music_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_music.MouseDown
        pic_music.Image = music_image_click
    End Sub

    Private Sub pic_music_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_music.MouseEnter
        pic_music.Image = music_image_hot
    End Sub

    Private Sub pic_music_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_music.MouseLeave
        pic_music.Image = music_image
        lbl_tooltip.Visible = False
    End Sub

    ''' <summary>
    ''' Navigates the selected tab to a fixed link; nothing is read from settings.
    ''' </summary>
    Private Sub pic_music_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_music.Click
        browser2 = TabStrip1.Controls(selectedTab).Controls(0)
        browser2.Navigate2("http://www.tkqlhce.com/click-YOUR_PUBLISHER_ID-YOUR_AD_ID")
    End Sub

    Private Sub pic_music_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_music.MouseMove
        lbl_tooltip.Left = pic_music.Left + e.X + 15
        lbl_tooltip.Top = pic_music.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Music"
    End Sub

    Private Sub pic_history_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_history.MouseDown
        pic_history.Image = history_image_click
    End Sub

    Private Sub pic_history_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_history.MouseEnter
        pic_history.Image = history_image_hot
    End Sub

    Private Sub pic_history_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_history.MouseLeave
        pic_history.Image = history_image
        lbl_tooltip.Visible = False
    End Sub
    Private Sub pic_history_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_history.MouseMove
        lbl_tooltip.Left = pic_history.Left + e.X + 15
        lbl_tooltip.Top = pic_history.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "History"
    End Sub

    Private Sub pic_email_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_email.MouseDown
        pic_email.Image = mail_image_click
    End Sub

    Private Sub pic_email_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_email.MouseEnter
        pic_email.Image = mail_image_hot
    End Sub

    Private Sub pic_email_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_email.MouseLeave
        pic_email.Image = mail_image
        lbl_tooltip.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the mail context menu at a point 29 pixels right of and 24 pixels below the top-left
    ''' corner of pic_email. position is a shared field that is rewritten on each click.
    ''' </summary>
    Private Sub pic_email_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_email.Click
        position.X = 29
        position.Y = 24
        ContextMenuMail.Show(pic_email, position)
    End Sub
    Private Sub pic_email_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_email.MouseMove
        lbl_tooltip.Left = pic_email.Left + e.X + 15
        lbl_tooltip.Top = pic_email.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "My Email"
    End Sub

    ''' <summary>
    ''' Looks up WeatherZipCode in the same read-only registry key as the home page. If the key is
    ''' absent, weatherZipCode keeps its previous value.
    ''' </summary>
    Private Sub pic_weather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_weather.Click
        keyValue = "Software\PelsaTra\SecurityBrowser"
        regVersion = Registry.LocalMachine.OpenSubKey(keyValue, False)
        If Not regVersion Is Nothing Then
            weatherZipCode = regVersion.GetValue("WeatherZipCode", "")
            regVersion.Close()
        End If

        ' A non-empty code is appended to the ten-day forecast path, so "90210" gives
        ' .../weather/tenday/90210. An empty code opens the site's front page instead.
        If (weatherZipCode <> "") Then
            browser2 = TabStrip1.Controls(selectedTab).Controls(0)
            browser2.Navigate2("http://www.weather.com/weather/tenday/" & weatherZipCode)
        Else
            browser2 = TabStrip1.Controls(selectedTab).Controls(0)
            browser2.Navigate2("http://www.weather.com")
        End If

    End Sub

    Private Sub pic_weather_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_weather.MouseEnter
        pic_weather.Image = weather_image_hot
    End Sub

    Private Sub pic_weather_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_weather.MouseMove
        lbl_tooltip.Left = pic_weather.Left + e.X + 15
        lbl_tooltip.Top = pic_weather.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Weather"
    End Sub
    Private Sub pic_weather_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_weather.MouseLeave
        pic_weather.Image = weather_image
        lbl_tooltip.Visible = False
    End Sub



    ''' <summary>
    ''' favoritesURL is cleared before the modal dialog opens. After ShowDialog returns, the
    ''' selected tab navigates only if the field is non-empty. Without the reset, closing the dialog
    ''' without a choice would reload the address picked last time.
    ''' </summary>
    Private Sub pic_favorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_favorites.Click
        favoritesURL = ""
        Dim myForm As New ShowFavorites()
        ' ShowDialog blocks until the favorites dialog closes, so the check below sees whatever
        ' the dialog left in favoritesURL.
        myForm.ShowDialog()
        If favoritesURL <> "" Then
            browser2 = TabStrip1.Controls(selectedTab).Controls(0)
            browser2.Navigate2(favoritesURL)
        End If

    End Sub
    Private Sub pic_favorites_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_favorites.MouseDown
        pic_favorites.Image = favorites_image_click
    End Sub
    Private Sub pic_favorites_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_favorites.MouseEnter
        pic_favorites.Image = favorites_image_hot
    End Sub
    Private Sub pic_favorites_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_favorites.MouseLeave
        pic_favorites.Image = favorites_image
        lbl_tooltip.Visible = False
    End Sub

    Private Sub pic_favorites_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_favorites.MouseMove
        lbl_tooltip.Left = pic_favorites.Left + e.X + 15
        lbl_tooltip.Top = pic_favorites.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Favorites"
    End Sub


    Private Sub pic_games_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_games.Click
        browser2 = TabStrip1.Controls(selectedTab).Controls(0)
        browser2.Navigate2("http://videogames.yahoo.com/")
    End Sub

    Private Sub pic_games_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_games.MouseDown
        pic_games.Image = games_image_click
    End Sub

    Private Sub pic_games_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_games.MouseEnter
        pic_games.Image = games_image_hot
    End Sub

    Private Sub pic_games_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_games.MouseLeave
        pic_games.Image = games_image
        lbl_tooltip.Visible = False

    End Sub
    Private Sub pic_games_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_games.MouseMove
        lbl_tooltip.Left = pic_games.Left + e.X + 15
        lbl_tooltip.Top = pic_games.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Games"
    End Sub

    Private Sub pic_mediaPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_mediaPlayer.Click
        Try
            ' Shell starts the player at a fixed path, minimized but focused. If the file is not
            ' at that path, Shell throws, and the handler reports it in a message box instead of
            ' letting the exception escape.
            Shell("C:\Program Files\Windows Media Player\wmplayer.exe", AppWinStyle.MinimizedFocus)
        Catch ex As Exception
            MsgBox("Can not find Windows Media Player.")
        End Try
    End Sub
    Private Sub pic_mediaPlayer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_mediaPlayer.MouseDown
        pic_mediaPlayer.Image = cd_image_click
    End Sub
    Private Sub pic_mediaPlayer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_mediaPlayer.MouseEnter
        pic_mediaPlayer.Image = cd_image_hot
    End Sub
    Private Sub pic_mediaPlayer_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_mediaPlayer.MouseLeave
        pic_mediaPlayer.Image = cd_image
        lbl_tooltip.Visible = False
    End Sub

    Private Sub pic_mediaPlayer_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_mediaPlayer.MouseMove
        lbl_tooltip.Left = pic_mediaPlayer.Left + e.X + 15
        lbl_tooltip.Top = pic_mediaPlayer.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Windows Media Player"
    End Sub
    Private Sub pic_messenger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_messenger.Click
        Try
            ' Same pattern as the media player button: a fixed path, a minimized focused window,
            ' and a message box when the launch throws.
            Shell("C:\Program Files\Messenger\msmsgs.exe", AppWinStyle.MinimizedFocus)
        Catch ex As Exception
            MsgBox("Can not find Windows Messenger.")
        End Try
    End Sub

    Private Sub pic_messenger_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_messenger.MouseDown
        pic_messenger.Image = messenger_image_click
    End Sub
    Private Sub pic_messenger_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_messenger.MouseEnter
        pic_messenger.Image = messenger_image_hot
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause and matches the BeforeNavigate2 event signature. It
    ''' compares the name part of the selected tab's current host with that of the URL about to
    ''' open, and cancels when they differ. pDisp and the other ByRef arguments besides URL and
    ''' Cancel are not read.
    ''' </summary>
    Private Sub ie_BeforeNavigate2(ByVal pDisp As Object, ByRef URL As Object, ByRef Flags As Object, ByRef TargetFrameName As Object, ByRef PostData As Object, ByRef Headers As Object, ByRef Cancel As Boolean)
        browser2 = TabStrip1.Controls(selectedTab).Controls(0)
        ' The host alone, so that no dot of the path counts.
        Dim domainName As String = New UriBuilder(browser2.LocationURL).Host
        Dim domainindex1 As Int16 = domainName.IndexOf(".", 0)

        Dim domainindex2 As Int16 = domainName.IndexOf(".", domainindex1 + 1)
        If domainindex2 < 0 Then
            ' With fewer than two dots the name is the host's first part, as "example" of example.com.
            domainindex2 = (domainName & ".").IndexOf(".")
            ' For "example.com", the appended dot makes domainindex2 equal 7, and setting
            ' domainindex1 to -1 makes the Substring below start at 0, giving "example". A host
            ' with no dot, such as "localhost", is kept whole. An empty host yields "".
            domainindex1 = -1
        End If

        domainName = domainName.Substring(domainindex1 + 1, domainindex2 - domainindex1 - 1)
        domainName = domainName.ToLower

        ' The URL about to load goes through the same extraction, so both names are cut by
        ' identical rules before comparing.
        Dim domainURL As String = New UriBuilder(CStr(URL)).Host
        domainindex1 = domainURL.IndexOf(".", 0)
        domainindex2 = domainURL.IndexOf(".", domainindex1 + 1)
        If domainindex2 < 0 Then
            domainindex2 = (domainURL & ".").IndexOf(".")
            domainindex1 = -1
        End If

        domainURL = domainURL.Substring(domainindex1 + 1, domainindex2 - domainindex1 - 1)
        domainURL = domainURL.ToLower

        ' Names are compared after ToLower, so a difference in case alone never cancels
        ' navigation.
        If domainURL <> domainName Then


            ie.Visible = False
            ' Setting the ByRef Cancel to True stops the navigation. The ie control is also hidden
            ' and told to Quit, so a navigation to another name closes that window rather than
            ' merely stopping.
            Cancel = True


            ie.Quit()



        Else

            ' When the names match, the ie object is kept in pointer and navigation proceeds.
            pointer = ie


        End If
    End Sub


    Private Sub pic_messenger_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_messenger.MouseLeave
        pic_messenger.Image = messenger_image
        lbl_tooltip.Visible = False
    End Sub

    Private Sub pic_messenger_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_messenger.MouseMove
        lbl_tooltip.Left = pic_messenger.Left + e.X + 15
        lbl_tooltip.Top = pic_messenger.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Windows Messenger"
    End Sub
    Private Sub pic_formwizard_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_formwizard.MouseDown
        pic_formwizard.Image = form_wizard_image_click
    End Sub
    Private Sub pic_formwizard_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_formwizard.MouseEnter
        pic_formwizard.Image = form_wizard_image_hot
    End Sub

    Private Sub pic_formwizard_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_formwizard.MouseLeave
        pic_formwizard.Image = form_wizard_image
        lbl_tooltip.Visible = False
    End Sub

    Private Sub pic_formwizard_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_formwizard.MouseMove
        lbl_tooltip.Left = pic_formwizard.Left + e.X + 15
        lbl_tooltip.Top = pic_formwizard.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "Form Wizard"
    End Sub

    ''' <summary>
    ''' Fills the current page's input fields with values stored in the registry key, each passed
    ''' through convertString2 before use. If the key does not exist, every local stays unassigned
    ''' and the fields receive no stored data.
    ''' </summary>
    Private Sub pic_formwizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_formwizard.Click

        Dim useraddress As String
        Dim useraddress2 As String
        Dim userFirstName As String
        Dim usercity As String
        Dim userstate As String
        Dim userzip As String
        Dim useremail As String
        Dim userhphone As String
        Dim userwphone As String
        Dim usercardnum As String
        Dim usercardtype As String
        Dim usercardname As String
        Dim userexpmonth As String
        Dim userexpyear As String
        Dim usercvv2 As String

        Dim keyName As String = "Software\PelsaTra\SecurityBrowser"
        Dim userLastName As String

        Dim userKey As RegistryKey = Registry.LocalMachine.OpenSubKey(keyName, False)
        If Not userKey Is Nothing Then
            userLastName = convertString2(userKey.GetValue("lastname", ""))
            userFirstName = convertString2(userKey.GetValue("firstname", ""))
            useraddress = convertString2(userKey.GetValue("address1", ""))
            useraddress2 = convertString2(userKey.GetValue("address2", ""))
            usercity = convertString2(userKey.GetValue("city", ""))
            userstate = convertString2(userKey.GetValue("state", ""))
            userzip = convertString2(userKey.GetValue("zip", ""))
            useremail = convertString2(userKey.GetValue("email", ""))
            userhphone = convertString2(userKey.GetValue("h_phone", ""))
            userwphone = convertString2(userKey.GetValue("w_phone", ""))
            usercardnum = convertString2(userKey.GetValue("cc_no", ""))
            usercardtype = convertString2(userKey.GetValue("cc_type", ""))
            usercardname = convertString2(userKey.GetValue("cc_holders_name", ""))
            userexpmonth = convertString2(userKey.GetValue("cc_exp_mo", ""))
            userexpyear = convertString2(userKey.GetValue("cc_exp_year", ""))
            usercvv2 = convertString2(userKey.GetValue("cvv2", ""))
            userKey.Close()
        End If
        ' The document is taken from the selected tab's browser at the moment of the click, so the
        ' fill applies only to the page shown now.
        browser2 = TabStrip1.Controls(selectedTab).Controls(0)
        WebDoc = browser2.Document
        ' The card's number and security code are filled only into a page that came over https.
        Dim securePage As Boolean = browser2.LocationURL.ToLower.StartsWith("https://")
        ' Only the first 100 input elements, indices 0 to 99, are looked at. item returns Nothing
        ' past the last one, and those indices are skipped by the check below. Fields without a
        ' name are skipped too.
        For x1 = 0 To 99
            field = WebDoc.getElementsByTagName("input").item(x1)
            If Not field Is Nothing Then
                If Not field.name Is Nothing Then
                    fieldname = field.name.ToLower

                    ' The tests are independent substring checks on the lowercased name. All of
                    ' them run, so when several match, the one nearest the end wins. For example,
                    ' "cardname" first matches "card" (the number, on https) and then "card" plus
                    ' "name", ending with the holder's name.
                    If (fieldname.ToLower.IndexOf("first") > -1 And fieldname.ToLower.IndexOf("name") > -1) Then field.value = userFirstName
                    If (fieldname.ToLower.IndexOf("last") > -1 And fieldname.ToLower.IndexOf("name") > -1) Then field.value = userLastName
                    If (fieldname.ToLower.IndexOf("address1") > -1) Then field.value = useraddress
                    If (fieldname.ToLower.IndexOf("address2") > -1) Then field.value = useraddress2
                    ' A name containing "street", such as street_address, gets the first address
                    ' line, the same as address1.
                    If (fieldname.ToLower.IndexOf("street") > -1) Then field.value = useraddress
                    If (fieldname.ToLower.IndexOf("city") > -1) Then field.value = usercity
                    If (fieldname.ToLower.IndexOf("state") > -1) Then field.value = userstate
                    If (fieldname.ToLower.IndexOf("zip") > -1) Then field.value = userzip
                    If (fieldname.ToLower.IndexOf("email") > -1) Then field.value = useremail
                    ' "ho" with "phone" catches names like homephone or phone_home. "wo" with
                    ' "phone" catches workphone. A name holding both pairs ends with the work
                    ' number, since that test runs later.
                    If (fieldname.ToLower.IndexOf("ho") > -1 And fieldname.ToLower.IndexOf("phone") > -1) Then field.value = userhphone
                    If (fieldname.ToLower.IndexOf("wo") > -1 And fieldname.ToLower.IndexOf("phone") > -1) Then field.value = userwphone
                    If securePage And (fieldname.ToLower.IndexOf("card") > -1) Then field.value = usercardnum
                    If (fieldname.ToLower.IndexOf("card") > -1 And fieldname.ToLower.IndexOf("name") > -1) Then field.value = usercardname
                    ' The expiry tests look only for a "y" or an "m" beside "exp". So "expyear"
                    ' gets the year and "expmonth" the month, while a name holding both letters
                    ' ends with the month, which is written last.
                    If (fieldname.ToLower.IndexOf("exp") > -1 And fieldname.ToLower.IndexOf("y") > -1) Then field.value = userexpyear
                    If (fieldname.ToLower.IndexOf("exp") > -1 And fieldname.ToLower.IndexOf("m") > -1) Then field.value = userexpmonth

                    ' "cardtype" matches "card" first and then "card" plus "type", so the type
                    ' overrides the number written a moment earlier.
                    If (fieldname.ToLower.IndexOf("card") > -1 And fieldname.ToLower.IndexOf("type") > -1) Then field.value = usercardtype
                    ' On an https page, "cardcvv2" first receives the card number through the
                    ' "card" test, then the security code through this later one.
                    If securePage And (fieldname.ToLower.IndexOf("cvv2") > -1) Then field.value = usercvv2

                End If
            End If
        Next

    End Sub

    Private Sub pic_news_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_news.MouseEnter
        pic_news.Image = news_image_hot
    End Sub

    Private Sub pic_news_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_news.MouseLeave
        pic_news.Image = news_image
        lbl_tooltip.Visible = False
    End Sub

    Private Sub pic_news_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic_news.MouseMove
        lbl_tooltip.Left = pic_news.Left + e.X + 15
        lbl_tooltip.Top = pic_news.Top + e.Y + 15
        lbl_tooltip.Visible = True
        lbl_tooltip.Text = "News"
    End Sub
    ''' <summary>
    ''' Navigates the selected tab to a fixed news site.
    ''' </summary>
    Private Sub pic_news_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_news.Click
        browser2 = TabStrip1.Controls(selectedTab).Controls(0)
        browser2.Navigate2("http://www.cnn.com")
    End Sub

    ''' <summary>
    ''' Runs when the user commits a choice in the search box's list. searchString must contain the
    ''' literal &lt;&lt;keyword&gt;&gt;, which is replaced by the escaped text. "cats &amp; dogs"
    ''' becomes "cats%20%26%20dogs", so spaces and ampersands cannot break the query. An empty box
    ''' does nothing.
    ''' </summary>
    Private Sub cb_search_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_search.SelectionChangeCommitted
        If cb_search.Text <> "" Then
            browser2 = TabStrip1.Controls(selectedTab).Controls(0)
            browser2.Navigate2(searchString.Replace("<<keyword>>", Uri.EscapeDataString(cb_search.Text)))
            ' Gives focus back to the search box after navigation starts.
            cb_search.Select()
        End If

    End Sub

    Private Sub cb_address_TextChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_address.TextChanged
        ' goSearch ends up False when the address box was changed last and True when the search
        ' box was, so it records which of the two boxes was edited most recently.
        goSearch = False

    End Sub

    Private Sub cb_search_TextChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_search.TextChanged
        goSearch = True

    End Sub

    Private Sub cb_address_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_address.SelectionChangeCommitted

        If cb_address.Text <> "" Then
            browser2 = TabStrip1.Controls(selectedTab).Controls(0)
            ' The address text is passed to Navigate2 as typed, without escaping or adding a
            ' scheme.
            browser2.Navigate2(cb_address.Text)
            cb_address.Select()
        End If

    End Sub

    Private Sub pic_history_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_history.Click
        ' Each click makes a new Settings object and calls its openHistory; nothing is kept in a
        ' field afterwards.
        Dim setting As New Settings()
        setting.openHistory()
    End Sub

End Class
