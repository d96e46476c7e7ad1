Partial Public Class ChoosePassword
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click

        ' Disposes the list and both buttons and forces a garbage collection before closing, the
        ' same teardown SendBackUsernameAndPassword runs after a record is picked.
        lv_records.Dispose()
        btn_cancel.Dispose()
        btn_login.Dispose()
        GC.Collect()
        Me.Close()

    End Sub

    Friend Sub getPassword(ByVal recordsArray As Array)

    End Sub

    Private Sub ChoosePassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lv_records.Sorting = SortOrder.None
        lv_records.View = View.Details

        ' Columns are added in the order Title, Website Address, Username, Password, and
        ' SendBackUsernameAndPassword reads sub-items 2 and 3 by position, so this order and that
        ' lookup must change together.
        lv_records.Columns.Add(New ColumnHeader)
        lv_records.Columns(0).Text = "Title"
        lv_records.Columns(0).Width = 100
        lv_records.Columns.Add(New ColumnHeader)
        lv_records.Columns(1).Text = "Website Address"
        lv_records.Columns(1).Width = 250
        lv_records.Columns.Add(New ColumnHeader)
        lv_records.Columns(2).Text = "Username"
        lv_records.Columns(2).Width = 100
        lv_records.Columns.Add(New ColumnHeader)
        lv_records.Columns(3).Text = "Password"
        lv_records.Columns(3).Width = 100
    End Sub

    Private Sub lv_records_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv_records.SelectedIndexChanged
        ' The login button is enabled only while at least one row is selected, which keeps the
        ' login path from running without a selection.
        btn_login.Enabled = (lv_records.SelectedIndices.Count > 0)
    End Sub

    Private Sub btn_login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_login.Click
        SendBackUsernameAndPassword()
    End Sub

    Private Sub lv_records_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv_records.DoubleClick
        ' A double-click takes the same path as the login button.
        SendBackUsernameAndPassword()
    End Sub

    Private Sub SendBackUsernameAndPassword()
        ' Only the first selected row is used; if nothing is selected, SelectedIndices(0) throws
        ' ArgumentOutOfRangeException.
        Dim entry As ListViewItem = lv_records.Items(lv_records.SelectedIndices(0))

        ' Sub-item 2 is the Username column and sub-item 3 is the Password column, as laid out in
        ' ChoosePassword_Load.
        frmform1.LoginPassword(entry.SubItems(2).Text, entry.SubItems(3).Text)

        lv_records.Dispose()
        btn_cancel.Dispose()
        btn_login.Dispose()
        GC.Collect()
        Me.Close()
    End Sub

End Class
