Imports SecurityBrowser

''' <summary>
''' Checks which Settings tab each entry point opens, and that saving Settings stores values the
''' rest of the program reads.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub EachMenuOpensSettingsAtItsPage()
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            ' Each pair is an action that opens Settings and the tab index it must select; the
            ' history picture lands on the same tab as the History menu.
            Dim entries As New List(Of KeyValuePair(Of Action, Integer)) From {
                New KeyValuePair(Of Action, Integer)(Sub() browser.Post(Sub() browser.Form.SettingsToolStripMenuItem.PerformClick()), 0),
                New KeyValuePair(Of Action, Integer)(Sub() browser.Post(Sub() browser.Form.PopupBlockerToolStripMenuItem.PerformClick()), 1),
                New KeyValuePair(Of Action, Integer)(Sub() browser.Post(Sub() browser.Form.HistoryToolStripMenuItem.PerformClick()), 2),
                New KeyValuePair(Of Action, Integer)(Sub() browser.Post(Sub() browser.Form.FormWizardToolStripMenuItem.PerformClick()), 3),
                New KeyValuePair(Of Action, Integer)(Sub() browser.Post(Sub() browser.Form.PasswordWizardToolStripMenuItem.PerformClick()), 4),
                New KeyValuePair(Of Action, Integer)(Sub() browser.Click(browser.Form.pic_history), 2)}
            For Each entry In entries
                entry.Key.Invoke()
                Dim settings As Settings = browser.WaitForDialog(Of Settings)()
                Assert.Equal(entry.Value, settings.Invoke(Function() settings.TabControl1.SelectedIndex))
                settings.Invoke(Sub() settings.Close())
                ' Each Settings window is waited on until it closes before the next entry runs, so
                ' the next wait finds the newly opened one.
                browser.WaitFor(Function() Not settings.Visible, "settings to close")
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Save_StoresWhatTheRestOfTheProgramReads()
        Dim help As String = "http://127.0.0.1:8731/help.htm"
        ' ad1 and ad2 seed the stored address list and sh1 the stored searches, and Settings lists
        ' them in that order.
        Using browser As New Browser(New Dictionary(Of String, String) From {{"ad1", help}, {"ad2", Browser.StartPage}, {"sh1", "tulips"}})
            browser.WaitForPage(Browser.StartPage)
            browser.Post(Sub() browser.Form.SettingsToolStripMenuItem.PerformClick())
            Dim settings As Settings = browser.WaitForDialog(Of Settings)()
            Assert.Equal({help, Browser.StartPage}, settings.Invoke(Function() settings.lb_addresses.Items.Cast(Of String)().ToArray()))
            Assert.Equal({"tulips"}, settings.Invoke(Function() settings.lb_searches.Items.Cast(Of String)().ToArray()))
            settings.Invoke(Sub()
                                settings.txtbox_StartPage1.Text = help
                                settings.txtbox_WeatherZipCode.Text = "10001"
                                settings.ch_PopupBlockerOn.Checked = True
                                settings.ch_BlockAllPopups.Checked = True
                                settings.txtbox_firstname.Text = "Ann"
                                settings.btn_ok.PerformClick()
                            End Sub)
            browser.WaitFor(Function() Not settings.Visible, "settings to close")
            ' Each saved value is read back from storage: the checked boxes become "T", and the
            ' first name is stored encoded with ConvertString.
            Assert.Equal({help, "10001", "T", "T", ConvertString("Ann")}, {"StartPage1", "WeatherZipCode", "PopupBlockerOn", "BlockAllPopups", "firstname"}.Select(Function(name) Browser.Setting(name)))
            ' The module's flags follow the saved settings without a restart.
            Assert.True(PopupBlockerOn AndAlso BlockAllPopups)
            ' The home picture goes to the start page that was just saved.
            browser.Click(browser.Form.pic_home)
            browser.WaitForPage(help)
        End Using
    End Sub

End Class
