<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Find
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Find))
        Me.btnFindNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbFind = New System.Windows.Forms.ComboBox
        Me.ch_match_case = New System.Windows.Forms.CheckBox
        Me.ch_match_whole_word = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'btnFindNext
        '
        Me.btnFindNext.Location = New System.Drawing.Point(396, 15)
        Me.btnFindNext.Name = "btnFindNext"
        Me.btnFindNext.Size = New System.Drawing.Size(82, 24)
        Me.btnFindNext.TabIndex = 0
        Me.btnFindNext.Text = "Find Next"
        Me.btnFindNext.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(396, 58)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(82, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Find:"
        '
        'cbFind
        '
        Me.cbFind.FormattingEnabled = True
        Me.cbFind.Location = New System.Drawing.Point(52, 17)
        Me.cbFind.Name = "cbFind"
        Me.cbFind.Size = New System.Drawing.Size(310, 21)
        Me.cbFind.TabIndex = 5
        '
        'ch_match_case
        '
        Me.ch_match_case.AutoSize = True
        Me.ch_match_case.Location = New System.Drawing.Point(31, 52)
        Me.ch_match_case.Name = "ch_match_case"
        Me.ch_match_case.Size = New System.Drawing.Size(83, 17)
        Me.ch_match_case.TabIndex = 6
        Me.ch_match_case.Text = "Match Case"
        Me.ch_match_case.UseVisualStyleBackColor = True
        '
        'ch_match_whole_word
        '
        Me.ch_match_whole_word.AutoSize = True
        Me.ch_match_whole_word.Location = New System.Drawing.Point(31, 75)
        Me.ch_match_whole_word.Name = "ch_match_whole_word"
        Me.ch_match_whole_word.Size = New System.Drawing.Size(119, 17)
        Me.ch_match_whole_word.TabIndex = 7
        Me.ch_match_whole_word.Text = "Match Whole Word"
        Me.ch_match_whole_word.UseVisualStyleBackColor = True
        '
        'Find
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 117)
        Me.Controls.Add(Me.ch_match_whole_word)
        Me.Controls.Add(Me.ch_match_case)
        Me.Controls.Add(Me.cbFind)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnFindNext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Find"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnFindNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbFind As System.Windows.Forms.ComboBox
    Friend WithEvents ch_match_case As System.Windows.Forms.CheckBox
    Friend WithEvents ch_match_whole_word As System.Windows.Forms.CheckBox
End Class
