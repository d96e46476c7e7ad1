Imports System.ComponentModel
Imports System.IO

Partial Public Class EditNewPassword
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' These are used only by the add branch of btn_save_Click, which opens and closes both within
    ''' one click.
    ''' </summary>
    Dim fs As FileStream
    Dim sw As StreamWriter

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    ''' <summary>
    ''' The caption set here is not "Add New Password Record", so btn_save_Click takes the replace
    ''' branch; sub-items are read in list order title, url, username, password, and the form is
    ''' shown modally.
    ''' </summary>
    Friend Sub EditPassword(ByVal entry As ListViewItem)
        Me.Text = "Edit Password Record"
        txtbox_url.Text = entry.SubItems(1).Text
        txtbox_record_name.Text = entry.SubItems(0).Text
        txtbox_username.Text = entry.SubItems(2).Text
        txtbox_password.Text = entry.SubItems(3).Text
        Me.ShowDialog()

    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click

        ' Fields are checked in order name, url, username, password; the first empty one shows a
        ' message and leaves the form open without saving.
        If txtbox_record_name.Text = "" Then
            MsgBox("The name field can not be null")
            Exit Sub
        ElseIf txtbox_url.Text = "" Then
            MsgBox("The website address field can not be null")
            Exit Sub
        ElseIf txtbox_username.Text = "" Then
            MsgBox("The username field can not be null")
            Exit Sub
        ElseIf txtbox_password.Text = "" Then
            MsgBox("The password field can not be null")
            Exit Sub
        Else

            ' The mode is chosen by the window caption that addNewPassword or EditPassword set,
            ' and any caption other than this one leads to a replace.
            If Me.Text = "Add New Password Record" Then

                ' FileMode.Append creates the file if it does not exist; each record is four lines
                ' in the order url, name, username, password, each passed through ConvertString,
                ' which differs from the list order of name first.
                fs = New FileStream(installFolder & "precords.txt", FileMode.Append)
                sw = New StreamWriter(fs)

                sw.Write(ConvertString(txtbox_url.Text) & vbCrLf)
                sw.Write(ConvertString(txtbox_record_name.Text) & vbCrLf)
                sw.Write(ConvertString(txtbox_username.Text) & vbCrLf)
                sw.Write(ConvertString(txtbox_password.Text) & vbCrLf)
                sw.Close()
                fs.Close()

                ' The unconverted username and password typed here are handed to
                ' frmform1.LoginPassword.
                frmform1.LoginPassword(txtbox_username.Text, txtbox_password.Text)

            Else

                ' New String(3) holds four elements, ordered title, url, username, password to
                ' match the list columns.
                Dim itemLine As String() = New String(3) {txtbox_record_name.Text, txtbox_url.Text, txtbox_username.Text, txtbox_password.Text}
                Dim item As ListViewItem = New ListViewItem(itemLine)
                frmSettings.replaceRecord(item)

            End If


            Me.Close()

        End If
    End Sub

    Private Sub EditNewPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Enter runs the same save logic, passing Nothing for both arguments, which
            ' btn_save_Click never reads.
            btn_save_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub EditNewPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Parameters arrive as url, username, password, title, a different order from the fields they
    ''' fill, so callers must match it; focus starts on the name box.
    ''' </summary>
    Friend Sub addNewPassword(ByVal url As String, ByVal username As String, ByVal password As String, ByVal title As String)
        Me.Text = "Add New Password Record"
        txtbox_url.Text = url
        txtbox_record_name.Text = title
        txtbox_username.Text = username
        txtbox_password.Text = password
        Me.ActiveControl = txtbox_record_name
        Me.ShowDialog()
    End Sub
End Class
