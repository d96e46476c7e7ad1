''' <summary>
''' A form that fills its labels with the application's product name and version on load, and closes
''' on OK.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbl_product.Text = Application.ProductName
        lbl_version.Text = "Version " & Application.ProductVersion
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Me.Close()
    End Sub
End Class
