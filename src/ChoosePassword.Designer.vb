<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChoosePassword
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_login As System.Windows.Forms.Button
    Friend WithEvents lv_records As System.Windows.Forms.ListView
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.btn_cancel = New System.Windows.Forms.Button
        Me.btn_login = New System.Windows.Forms.Button
        Me.lv_records = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(256, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please choose which Password Record to login."
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(314, 208)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(76, 24)
        Me.btn_cancel.TabIndex = 38
        Me.btn_cancel.Text = "Cancel"
        '
        'btn_login
        '
        Me.btn_login.Enabled = False
        Me.btn_login.Location = New System.Drawing.Point(198, 208)
        Me.btn_login.Name = "btn_login"
        Me.btn_login.Size = New System.Drawing.Size(76, 24)
        Me.btn_login.TabIndex = 37
        Me.btn_login.Text = "Login"
        '
        'lv_records
        '
        Me.lv_records.FullRowSelect = True
        Me.lv_records.Location = New System.Drawing.Point(16, 44)
        Me.lv_records.Name = "lv_records"
        Me.lv_records.Size = New System.Drawing.Size(556, 148)
        Me.lv_records.TabIndex = 39
        '
        'ChoosePassword
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(588, 274)
        Me.Controls.Add(Me.lv_records)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_login)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ChoosePassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Choose Password"
        Me.ResumeLayout(False)

    End Sub

End Class
