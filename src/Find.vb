''' <summary>
''' Collects a search string and two options, encodes the options as a numeric flag, and hands both
''' to frmform1.HighliteText before closing itself. Pressing Enter on the form runs the same path as
''' Find Next, and the search box takes focus on load and on every activation.
''' </summary>
Public Class Find

    Private flag As Integer = 0

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindNext.Click
        ' Reset on each click so options from an earlier search never carry over; 0 means neither
        ' box is checked.
        flag = 0
        ' An empty search does nothing and leaves the dialog open.
        If cbFind.Text = "" Then
        Else
            If ch_match_case.Checked = True And ch_match_whole_word.Checked = False Then
                flag = 4
            End If

            If ch_match_case.Checked = False And ch_match_whole_word.Checked = True Then
                flag = 2
            End If

            ' 6 is the case flag 4 plus the whole-word flag 2.
            If ch_match_case.Checked = True And ch_match_whole_word.Checked = True Then
                flag = 6
            End If

            frmform1.HighliteText(cbFind.Text, flag)
            Me.Close()
        End If
    End Sub

    Private Sub Find_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        cbFind.Focus()
    End Sub

    Private Sub Find_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
            ' The handler never reads sender or e, so Nothing is enough.
            btnFindNext_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub Find_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbFind.Focus()
    End Sub
End Class
