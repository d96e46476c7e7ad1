Imports SecurityBrowser

''' <summary>
''' Exercises the Password Wizard and Form Wizard against pages served by Pages, checking the
''' dialogs, the stored records file and the values written into the page's input boxes.
''' </summary>
Public Class PasswordTests

    ''' <summary>
    ''' A form whose first two inputs are the username box and the password box; Boxes reads exactly
    ''' those two, and the submit button, the third input, is not read.
    ''' </summary>
    Private Const LoginPage As String = "<html><head><title>Sign in</title></head><body><form>Name <input name=""user""> Password <input type=""password"" name=""pass""> <input type=""submit"" value=""Sign in""></form></body></html>"

    ' precords.txt as EditNewPassword writes it: url, name, username, password, each encoded.
    Private Shared Sub WriteRecords(ByVal ParamArray records()() As String)
        ' Flattens the records into one sequence of lines, so each record becomes four consecutive
        ' lines; each line is encoded with ConvertString and ended with CR LF, so two records give
        ' eight lines.
        File.WriteAllText(installFolder & "precords.txt", String.Concat(records.SelectMany(Function(record) record).Select(Function(line) CStr(ConvertString(line)) & vbCrLf)))
    End Sub

    Private Shared Function Records() As String()
        ' Reads the file back line by line and decodes each line with convertString2, giving a
        ' flat array of plain text with four entries per record, in file order, for the tests to
        ' compare against.
        Return File.ReadAllLines(installFolder & "precords.txt").Select(Function(line) CStr(convertString2(line))).ToArray()
    End Function

    ' Opens the login page and answers the Password Wizard's offer on a new site with No.
    Private Shared Sub OpenLogin(ByVal browser As Browser, ByVal address As String)
        browser.Run(Sub() browser.Form.cb_address.Text = address)
        browser.Run(Sub() browser.Form.btn_go.PerformClick())
        browser.Answer("No")
        browser.WaitForPage(address)
    End Sub

    Private Shared Function Boxes(ByVal browser As Browser) As String()
        Return browser.Value(Function()
                                 ' The inputs are read by position from the page's HTML document:
                                 ' item 0 and item 1 hold whatever was typed or filled into the
                                 ' username and password boxes.
                                 Dim inputs = CType(browser.Page.Document, mshtml.HTMLDocument).getElementsByTagName("input")
                                 Return {CType(inputs.item(0), mshtml.HTMLTextAreaElement).value, CType(inputs.item(1), mshtml.HTMLTextAreaElement).value}
                             End Function)
    End Function

    <Fact>
    Public Sub AddNewPassword_ChecksTheFieldsThenStoresTheRecordAndFillsThePage()
        Dim login As String = Pages.Serve("login.htm", LoginPage)
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            OpenLogin(browser, login)
            ' The menu click opens the record editor, which the test then waits for.
            browser.Post(Sub() browser.Form.CMNewPassword.PerformClick())
            Dim dialog As EditNewPassword = browser.WaitForDialog(Of EditNewPassword)()
            ' A new record starts with the page's address and its title, "Sign in", already filled
            ' in.
            Assert.Equal({"Add New Password Record", login, "Sign in"}, dialog.Invoke(Function() {dialog.Text, dialog.txtbox_url.Text, dialog.txtbox_record_name.Text}))
            dialog.Invoke(Sub() dialog.txtbox_username.Text = "alice")
            ' BeginInvoke lets the test thread carry on while the click shows its message box;
            ' with Invoke this thread would wait on a click that cannot finish until Answer,
            ' called from this same thread, dismisses that box.
            dialog.BeginInvoke(Sub() dialog.btn_save.PerformClick())
            ' Saving with no password is refused with this message, and the dialog stays open so
            ' the missing field can be filled.
            Assert.Equal("The password field can not be null", browser.Answer("OK"))
            dialog.Invoke(Sub() dialog.txtbox_password.Text = "s3cret")
            dialog.BeginInvoke(Sub() dialog.btn_save.PerformClick())
            browser.WaitFor(Function() Not dialog.Visible, "the dialog to close")
            ' One save writes one record of four lines (url, name, username, password), decoded
            ' back to plain text here.
            Assert.Equal({login, "Sign in", "alice", "s3cret"}, Records())
            ' Saving also fills the page's boxes from the new record, and the main form is enabled
            ' once the dialog has closed.
            Assert.Equal({"alice", "s3cret"}, Boxes(browser))
            Assert.True(browser.Value(Function() browser.Form.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub Login_WithNoRecord_OffersToAddOne()
        Dim login As String = Pages.Serve("login.htm", LoginPage)
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            OpenLogin(browser, login)
            ' With no stored record, Fill Password asks whether to make one; Yes opens the same
            ' editor with the page's address filled in.
            browser.Post(Sub() browser.Form.CMFillPassword.PerformClick())
            Assert.Equal("No password record was found for this website. Do you wish to create one?", browser.Answer("Yes"))
            Dim dialog As EditNewPassword = browser.WaitForDialog(Of EditNewPassword)()
            Assert.Equal(login, dialog.Invoke(Function() dialog.txtbox_url.Text))
            dialog.Invoke(Sub() dialog.btn_cancel.PerformClick())
        End Using
    End Sub

    <Fact>
    Public Sub Login_WithOneRecord_FillsItsUsernameAndPassword()
        Dim login As String = Pages.Serve("login.htm", LoginPage)
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            ' Two records, and only the second belongs to the login page; the record for the other
            ' address must be passed over.
            WriteRecords({"http://elsewhere.example/", "Elsewhere", "carol", "other"}, {login, "Sign in", "alice", "s3cret"})
            OpenLogin(browser, login)
            ' With a single matching record no dialog opens, and the boxes are filled by the time
            ' the click returns.
            browser.Run(Sub() browser.Form.CMFillPassword.PerformClick())
            Assert.Equal({"alice", "s3cret"}, Boxes(browser))
        End Using
    End Sub

    <Fact>
    Public Sub Login_WithSeveralRecords_FillsTheOneChosen()
        Dim login As String = Pages.Serve("login.htm", LoginPage)
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            ' Both records share the login address, so Fill Password cannot choose one by itself
            ' and opens ChoosePassword instead.
            WriteRecords({login, "Alice", "alice", "s3cret"}, {login, "Bob", "bob", "hunter2"})
            OpenLogin(browser, login)
            browser.Post(Sub() browser.Form.CMFillPassword.PerformClick())
            Dim dialog As ChoosePassword = browser.WaitForDialog(Of ChoosePassword)()
            ' Each list row holds name, address, username and password in that order; row 1 is the
            ' second record, Bob's.
            Assert.Equal({"Bob", login, "bob", "hunter2"}, dialog.Invoke(Function() dialog.lv_records.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text).ToArray()))
            dialog.Invoke(Sub() dialog.lv_records.Items(1).Selected = True)
            ' BeginInvoke leaves the test thread free to wait for the dialog to close and then
            ' read the boxes.
            dialog.BeginInvoke(Sub() dialog.btn_login.PerformClick())
            browser.WaitFor(Function() Not dialog.Visible, "the dialog to close")
            Assert.Equal({"bob", "hunter2"}, Boxes(browser))
            Assert.True(browser.Value(Function() browser.Form.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub Login_ThatEndsOnAnotherSite_FillsNothingThere()
        Dim elsewhere As String = Pages.Serve("login.htm", LoginPage).Replace(Pages.Site, Pages.OtherSite)
        ' Requests for moved.htm now get a redirect to that login page on the other domain.
        Pages.Moved("moved.htm") = elsewhere
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            ' GoWebsiteLogin is given the first address and the credentials, but after the
            ' redirect the page ends up on another site.
            browser.Run(Sub() browser.Form.GoWebsiteLogin(Pages.Site & "moved.htm", "alice", "s3cret"))
            browser.WaitForPage(elsewhere)
            ' No box is filled on the site the redirect reached, and that site is treated as new:
            ' its wizard offer comes up and is declined.
            Assert.Equal({"", ""}, Boxes(browser))
            Assert.Equal("Do you want the Password Wizard to fill in your username and password at this website?", browser.Answer("No"))
        End Using
    End Sub

    <Fact>
    Public Sub ABackgroundTabsPage_BringsNoOfferForTheSelectedTabsPage()
        ' The login page is on OtherSite, a domain with no stored record, so both the wizard offer
        ' and the create-record question appear for it.
        Dim login As String = Pages.Serve("login.htm", LoginPage).Replace(Pages.Site, Pages.OtherSite)
        Dim background As String = Pages.Serve("background.htm", "<html><body>background</body></html>")
        ' Holding back background.htm for 3000 ms keeps the second tab loading while the test
        ' switches back to the first tab, so the page finishes on a tab that is not selected.
        Pages.Slow("background.htm") = 3000
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            browser.Run(Sub() browser.Form.cb_address.Text = login)
            browser.Run(Sub() browser.Form.btn_go.PerformClick())
            ' Yes to the wizard offer leads on to the question about creating a record, which is
            ' then declined.
            browser.Answer("Yes")
            Assert.Equal("No password record was found for this website. Do you wish to create one?", browser.Answer("No"))
            ' A new tab opens on the start page and becomes the one that the address box and Go
            ' act on.
            browser.Run(Sub() browser.Form.BrowserTabToolStripMenuItem.PerformClick())
            browser.WaitForPage(Browser.StartPage)
            browser.Run(Sub() browser.Form.cb_address.Text = background)
            browser.Run(Sub() browser.Form.btn_go.PerformClick())
            browser.ClickTab(0)
            ' Waits until the background tab's browser control, the first child of the second tab
            ' page, has reached the slow page.
            browser.WaitFor(Function() CType(browser.Form.TabStrip1.Controls(1).Controls(0), AxSHDocVw.AxWebBrowser).LocationURL = background, "the background tab's page")
            ' The one-second pause gives any offer set off by the background load time to appear;
            ' none may be visible, and the address box must still show the selected tab's login
            ' page.
            Threading.Thread.Sleep(1000)
            Assert.Empty(browser.Value(Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToList()))
            Assert.Equal(login, browser.Value(Function() browser.Form.cb_address.Text))
        End Using
    End Sub

    <Fact>
    Public Sub LoginPage_OffersThePasswordWizardOncePerSite()
        ' The login page is served on another domain again, so its first visit brings the Password
        ' Wizard offer.
        Dim login As String = Pages.Serve("login.htm", LoginPage).Replace(Pages.Site, Pages.OtherSite)
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            browser.Run(Sub() browser.Form.cb_address.Text = login)
            browser.Run(Sub() browser.Form.btn_go.PerformClick())
            Assert.Equal("Do you want the Password Wizard to fill in your username and password at this website?", browser.Answer("No"))
            ' Leaving the site and coming back must not bring the offer again: after a second's
            ' wait no message box form is open at all.
            browser.Go(Browser.StartPage)
            browser.Go(login)
            Threading.Thread.Sleep(1000)
            Assert.Empty(browser.Value(Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()))
        End Using
    End Sub

    <Fact>
    Public Sub FormPage_OffersTheFormWizardWhichFillsIt()
        ' Twelve extra boxes, extra1 to extra12, follow first_name, making thirteen inputs on the
        ' form.
        Dim fields As String = String.Concat(Enumerable.Range(1, 12).Select(Function(i) "<input name=""extra" & i & """>"))
        Dim form As String = Pages.Serve("order.htm", "<html><body><form><input name=""first_name"">" & fields & "</form></body></html>")
        ' The profile setting holds the first name encoded with ConvertString, the form in which
        ' the program stores it.
        Using browser As New Browser(New Dictionary(Of String, String) From {{"firstname", ConvertString("Ann")}})
            browser.WaitForPage(Browser.StartPage)
            browser.Run(Sub() browser.Form.cb_address.Text = form)
            browser.Run(Sub() browser.Form.btn_go.PerformClick())
            ' After Yes, the test waits for the filling instead of reading at once; only the
            ' first_name box is checked.
            Assert.Equal("Do you want the Form Wizard to complete this form for you?", browser.Answer("Yes"))
            browser.WaitFor(Function() Boxes(browser)(0) = "Ann", "the first name")
        End Using
    End Sub

    <Fact>
    Public Sub FormWizard_FillsTheFieldsByNameFromTheProfile()
        ' The profile uses the program's own keys rather than the form's field names: the expected
        ' results show address1 landing in street, h_phone in home_phone and cc_exp_mo in
        ' exp_month.
        Dim profile As New Dictionary(Of String, String) From {
            {"firstname", "Ann"}, {"lastname", "Lee"}, {"address1", "1 Main St"}, {"city", "Springfield"}, {"zip", "12345"},
            {"h_phone", "555-1000"}, {"w_phone", "555-2000"}, {"cc_no", "4111"}, {"cc_holders_name", "ANN LEE"}, {"cc_exp_mo", "07"}, {"cc_exp_year", "2030"}, {"cvv2", "123"}}
        Dim names() As String = {"first_name", "last_name", "street", "city", "zip", "home_phone", "work_phone", "card_number", "card_name", "exp_month", "exp_year", "cvv2"}
        Dim form As String = Pages.Serve("checkout.htm", "<html><body><form>" & String.Concat(names.Select(Function(name) "<input name=""" & name & """>")) & "</form></body></html>")
        ' Each profile value is encoded with ConvertString before it is handed to the browser as a
        ' setting.
        Using browser As New Browser(profile.ToDictionary(Function(pair) pair.Key, Function(pair) CStr(ConvertString(pair.Value))))
            browser.WaitForPage(Browser.StartPage)
            browser.Go(form)
            ' Clicking the Form Wizard picture fills the page that is currently open.
            browser.Click(browser.Form.pic_formwizard)
            Dim filled() As String = browser.Value(Function()
                                                       Dim inputs = CType(browser.Page.Document, mshtml.HTMLDocument).getElementsByTagName("input")
                                                       ' The i-th input is read for the i-th name, which
                                                       ' works because the page lays out its inputs in the
                                                       ' order of names.
                                                       Return names.Select(Function(name, i) CType(inputs.item(i), mshtml.HTMLTextAreaElement).value).ToArray()
                                                   End Function)
            ' The card's number and security code go to an https page only; this one is plain http.
            Assert.Equal({"Ann", "Lee", "1 Main St", "Springfield", "12345", "555-1000", "555-2000", "", "ANN LEE", "07", "2030", ""}, filled)
        End Using
    End Sub

    <Fact>
    Public Sub ViewAllPasswords_EditsARecordAndLogsInWithIt()
        Dim login As String = Pages.Serve("login.htm", LoginPage)
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            WriteRecords({"http://elsewhere.example/", "Elsewhere", "carol", "other"}, {login, "Sign in", "alice", "s3cret"})
            ' View Passwords opens Settings on its password tab, index 4, the same tab the
            ' Password Wizard menu opens.
            browser.Post(Sub() browser.Form.CMViewPasswords.PerformClick())
            Dim settings As Settings = browser.WaitForDialog(Of Settings)()
            Assert.Equal(4, settings.Invoke(Function() settings.TabControl1.SelectedIndex))
            ' Row 1 is the second record written above, the one for the login page.
            settings.Invoke(Sub() settings.lv_records.Items(1).Selected = True)
            settings.BeginInvoke(Sub() settings.btn_edit.PerformClick())
            Dim edit As EditNewPassword = browser.WaitForDialog(Of EditNewPassword)()
            ' Editing reuses EditNewPassword with a different title and all four stored fields
            ' filled in.
            Assert.Equal({"Edit Password Record", login, "Sign in", "alice", "s3cret"}, edit.Invoke(Function() {edit.Text, edit.txtbox_url.Text, edit.txtbox_record_name.Text, edit.txtbox_username.Text, edit.txtbox_password.Text}))
            edit.Invoke(Sub() edit.txtbox_username.Text = "alice2")
            edit.BeginInvoke(Sub() edit.btn_save.PerformClick())
            browser.WaitFor(Function() Not edit.Visible, "the edit dialog to close")
            ' Only the edited username changes; the other record and the order of both records
            ' stay as they were in the file.
            Assert.Equal({"http://elsewhere.example/", "Elsewhere", "carol", "other", login, "Sign in", "alice2", "s3cret"}, Records())
            ' The Settings list is updated as well: column 2 of the row holds the username.
            Assert.Equal("alice2", settings.Invoke(Function() settings.lv_records.Items(1).SubItems(2).Text))
            settings.BeginInvoke(Sub() settings.btn_login.PerformClick())

            ' Logging in from Settings opens the record's address and then fills the boxes, so the
            ' fill is waited for after the page has loaded.
            browser.WaitForPage(login)
            browser.WaitFor(Function() Boxes(browser)(0) = "alice2", "the login to be filled")
            Assert.Equal({"alice2", "s3cret"}, Boxes(browser))
            Assert.True(browser.Value(Function() browser.Form.Enabled))
        End Using
    End Sub

End Class
