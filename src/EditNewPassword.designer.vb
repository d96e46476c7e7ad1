<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditNewPassword
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbox_url As System.Windows.Forms.TextBox
    Friend WithEvents txtbox_record_name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtbox_username As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtbox_password As System.Windows.Forms.TextBox
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_save As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditNewPassword))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtbox_url = New System.Windows.Forms.TextBox
        Me.txtbox_record_name = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtbox_username = New System.Windows.Forms.TextBox
        Me.txtbox_password = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btn_cancel = New System.Windows.Forms.Button
        Me.btn_save = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Website Address:"
        '
        'txtbox_url
        '
        Me.txtbox_url.Location = New System.Drawing.Point(108, 8)
        Me.txtbox_url.Name = "txtbox_url"
        Me.txtbox_url.Size = New System.Drawing.Size(336, 20)
        Me.txtbox_url.TabIndex = 1
        '
        'txtbox_record_name
        '
        Me.txtbox_record_name.Location = New System.Drawing.Point(108, 40)
        Me.txtbox_record_name.Name = "txtbox_record_name"
        Me.txtbox_record_name.Size = New System.Drawing.Size(336, 20)
        Me.txtbox_record_name.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(28, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Record Name:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Username Name:"
        '
        'txtbox_username
        '
        Me.txtbox_username.Location = New System.Drawing.Point(108, 72)
        Me.txtbox_username.Name = "txtbox_username"
        Me.txtbox_username.Size = New System.Drawing.Size(336, 20)
        Me.txtbox_username.TabIndex = 5
        '
        'txtbox_password
        '
        Me.txtbox_password.Location = New System.Drawing.Point(108, 104)
        Me.txtbox_password.Name = "txtbox_password"
        Me.txtbox_password.Size = New System.Drawing.Size(336, 20)
        Me.txtbox_password.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(48, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Password:"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(252, 172)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(76, 24)
        Me.btn_cancel.TabIndex = 38
        Me.btn_cancel.Text = "Cancel"
        '
        'btn_save
        '
        Me.btn_save.Location = New System.Drawing.Point(136, 172)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(76, 24)
        Me.btn_save.TabIndex = 37
        Me.btn_save.Text = "Save"
        '
        'EditNewPassword
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(464, 254)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtbox_password)
        Me.Controls.Add(Me.txtbox_username)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtbox_record_name)
        Me.Controls.Add(Me.txtbox_url)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "EditNewPassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
