Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' The settings dialog. Load fills its tabs from the HKLM key in keyValue and from precords.txt in
''' installFolder. OK writes the tabs back to that key and applies the popup flags. The record
''' buttons edit one saved login or open it in a browser.
''' </summary>
Public Class Settings

    ' The form wizard's profile, stored encoded with ConvertString under these names.
    Private ReadOnly formWizardNames() As String = {"firstname", "lastname", "address1", "address2", "city", "state", "zip", "email", "h_phone", "w_phone", "cc_holders_name", "cc_type", "cc_no", "cc_exp_mo", "cc_exp_year", "cvv2"}
    Private keyValue As String = "Software\PelsaTra\SecurityBrowser"
    Private regVersion As RegistryKey
    ''' <summary>
    ''' A single Short counter shared by every loop in the class, including the one in
    ''' replaceRecord.
    ''' </summary>
    Private x As Short

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Each new Settings becomes the instance that frmSettings refers to.
        frmSettings = Me
    End Sub

    ' Pages: 0 home pages, 1 popup blocker, 2 history, 3 form wizard, 4 password wizard.
    Friend Sub openTab(ByVal page As Short)
        TabControl1.SelectedIndex = page
        Me.ShowDialog()
    End Sub

    Friend Sub openHistory()
        openTab(2)
    End Sub

    Friend Sub openPasswordTab(ByVal browser As Form1)
        TabControl1.SelectedIndex = 4
        Me.ShowDialog(browser)
    End Sub

    Private Sub Settings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The key is opened read-only. If it is missing, every registry field keeps its designer
        ' value, but the password records below are still read.
        regVersion = Registry.LocalMachine.OpenSubKey(keyValue, False)
        If Not regVersion Is Nothing Then
            For x = 1 To 5
                ' The start-page boxes are looked up by name, so tp_general must hold controls
                ' named txtbox_StartPage1 to txtbox_StartPage5.
                tp_general.Controls("txtbox_StartPage" & x.ToString).Text = regVersion.GetValue("StartPage" & x.ToString, "")
            Next
            txtbox_WeatherZipCode.Text = regVersion.GetValue("WeatherZipCode", "")
            ch_PopupBlockerOn.Checked = (regVersion.GetValue("PopupBlockerOn", "") = "T")
            ch_BlockAllPopups.Checked = (regVersion.GetValue("BlockAllPopups", "") = "T")
            For x = 1 To 20
                ' Empty or missing slots among ad1 to ad20 are skipped, so a gap gives no blank
                ' row and the list keeps the slots' order.
                If regVersion.GetValue("ad" & x.ToString, "") <> "" Then lb_addresses.Items.Add(regVersion.GetValue("ad" & x.ToString, ""))
            Next
            For x = 1 To 10
                If regVersion.GetValue("sh" & x.ToString, "") <> "" Then lb_searches.Items.Add(regVersion.GetValue("sh" & x.ToString, ""))
            Next
            For Each name As String In formWizardNames
                tp_formwizard.Controls("txtbox_" & name).Text = convertString2(regVersion.GetValue(name, ""))
            Next
            regVersion.Close()
        End If

        ' precords.txt holds four lines a record, each encoded: url, name, username, password.
        If File.Exists(installFolder & "precords.txt") Then
            Dim lines() As String = File.ReadAllLines(installFolder & "precords.txt")
            For x = 0 To lines.Length - 4 Step 4
                ' Columns are name, url, username, password, so the first two file lines are
                ' swapped. replaceRecord writes SubItems(1) first to restore the file order.
                lv_records.Items.Add(New ListViewItem(New String() {convertString2(lines(x + 1)), convertString2(lines(x)), convertString2(lines(x + 2)), convertString2(lines(x + 3))}))
            Next
        End If
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        ' If the key is missing, nothing is saved, yet the popup flags below are still applied to
        ' the running program.
        regVersion = Registry.LocalMachine.OpenSubKey(keyValue, True)
        If Not regVersion Is Nothing Then
            For x = 1 To 5
                regVersion.SetValue("StartPage" & x.ToString, tp_general.Controls("txtbox_StartPage" & x.ToString).Text)
            Next
            regVersion.SetValue("WeatherZipCode", txtbox_WeatherZipCode.Text)
            ' Only "T" counts as on when the flags are read back.
            regVersion.SetValue("PopupBlockerOn", IIf(ch_PopupBlockerOn.Checked, "T", ""))
            regVersion.SetValue("BlockAllPopups", IIf(ch_BlockAllPopups.Checked, "T", ""))
            For Each name As String In formWizardNames
                regVersion.SetValue(name, ConvertString(tp_formwizard.Controls("txtbox_" & name).Text))
            Next
            regVersion.Close()
        End If
        PopupBlockerOn = ch_PopupBlockerOn.Checked
        BlockAllPopups = ch_BlockAllPopups.Checked
        Me.Close()
    End Sub

    Private Sub btn_edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_edit.Click
        If lv_records.SelectedItems.Count = 0 Then Exit Sub
        ' The editor gets the first selected item. Its result comes back through replaceRecord,
        ' which writes into the same selection.
        Call (New EditNewPassword).EditPassword(lv_records.SelectedItems(0))
    End Sub

    ' EditNewPassword's Save puts the edited record here and precords.txt is written anew, in the
    ' order and encoding btn_save_Click appends a record.
    Friend Sub replaceRecord(ByVal item As ListViewItem)
        ' SelectedItems(0) must still be the record being edited, because the copy goes into the
        ' current selection and not into a saved reference.
        For x = 0 To 3
            lv_records.SelectedItems(0).SubItems(x).Text = item.SubItems(x).Text
        Next
        ' FileMode.Create empties any existing file, so every record in the list is written again.
        Dim fs As New FileStream(installFolder & "precords.txt", FileMode.Create)
        Dim sw As New StreamWriter(fs)
        For Each record As ListViewItem In lv_records.Items
            sw.Write(ConvertString(record.SubItems(1).Text) & vbCrLf)
            sw.Write(ConvertString(record.SubItems(0).Text) & vbCrLf)
            sw.Write(ConvertString(record.SubItems(2).Text) & vbCrLf)
            sw.Write(ConvertString(record.SubItems(3).Text) & vbCrLf)
        Next
        sw.Close()
        fs.Close()
    End Sub

    Private Sub btn_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_login.Click
        If lv_records.SelectedItems.Count = 0 Then Exit Sub
        Dim entry As ListViewItem = lv_records.SelectedItems(0)
        ' Owner is set when the dialog came from openPasswordTab. Otherwise the login opens in
        ' frmform1.
        Dim browser As Form1 = IIf(Me.Owner Is Nothing, frmform1, Me.Owner)
        ' The record's url, username and password are passed, which are columns 1 to 3.
        browser.GoWebsiteLogin(entry.SubItems(1).Text, entry.SubItems(2).Text, entry.SubItems(3).Text)
        Me.Close()
    End Sub
End Class
