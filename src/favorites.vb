' Saves a page as an Internet shortcut file. A caller passes a title and URL to AddName, which
' strips characters a file name can't hold, shows the name for editing and keeps the URL in
' browserURL2. OK reruns AddName on the edited name, writes a .url file into the favorites folder
' under installFolder, then closes the form.
Imports System.Web
Imports System.IO
Imports System
Imports System.Web.Services
Imports System.String
Imports System.Object
Imports System.IO.StreamWriter
Imports System.ComponentModel

Public Class Favorites

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    Public browserURL2 As String

    Public Sub AddName(ByVal name As String, ByVal browserURL As String)
        ' If the name holds only these characters, it ends up empty and the saved file is named
        ' just ".url".
        name = name.Replace("/", "")
        name = name.Replace("\", "")
        name = name.Replace(":", "")
        name = name.Replace("?", "")
        name = name.Replace(">", "")
        name = name.Replace("<", "")
        name = name.Replace("|", "")
        name = name.Replace("*", "")
        name = name.Replace(ControlChars.Quote, "")
        Me.txtbox_name.Text = name
        ' btn_ok_Click reads this field, so AddName must run before OK is pressed.
        browserURL2 = browserURL
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Dim fs As FileStream
        AddName(txtbox_name.Text, browserURL2) ' the name as edited, without what a file name can't hold
        ' Lines end with a bare carriage return; for a URL of x this gives BASEURL=x,
        ' [INTERNETSHORTCUT] and URL=x.
        Dim shortcut As String = "BASEURL=" & browserURL2 & vbCr & "[INTERNETSHORTCUT]" & vbCr & "URL=" & browserURL2 & vbCr
        Try
            ' FileMode.Create replaces any favorite with the same name. If the file can't be
            ' opened, a message shows and the dialog stays open.
            fs = New FileStream(installFolder & "favorites/" & txtbox_name.Text & ".url", FileMode.Create)
        Catch ex As Exception
            MsgBox("Can not save this favorite.")
            Exit Sub
        End Try
        Dim sw As StreamWriter
        sw = New StreamWriter(fs)
        sw.Write(shortcut)
        sw.Close()           ' close the StreamWriter
        fs.Close()           ' close file
        System.GC.Collect()
        Me.Close()
    End Sub

    Private Sub Favorites_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        System.GC.Collect()
    End Sub
End Class
