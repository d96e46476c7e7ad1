''' <summary>
''' Lists the .url shortcut files in the favorites folder under installFolder and, on double-click,
''' copies the chosen file's URL value into favoritesURL and closes the form. The list shows names
''' without their extension, and both opening and deleting rebuild the path by adding "favorites/"
''' and ".url" back, so list text and file names must match exactly. Deleting clears the list and
''' reruns the Load handler to fill it again.
''' </summary>
Public Class ShowFavorites
    Dim EndOfFile
    Dim fs As IO.FileStream
    Dim sr As IO.StreamReader
    Public frmForm1 As Form1

    Dim mouseButton As String


    Friend Sub ShowFavorites_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' GetFileSystemEntries returns full paths of files and subfolders alike. Only entries
        ' whose extension is ".url", in any case, are listed.
        Dim fList() As String = IO.Directory.GetFileSystemEntries(installFolder & "favorites")
        Dim f As String

        Dim ff As Short
        Dim flo As System.IO.FileInfo

        For ff = 0 To fList.Length - 1
            f = fList(ff)
            flo = New System.IO.FileInfo(f)


            If flo.Extension.ToLower = ".url" Then

                lb_favorites.Items.Add(IO.Path.GetFileNameWithoutExtension(f))
            Else
            End If
            flo = Nothing
        Next


    End Sub

   

    Private Sub lb_favorites_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb_favorites.DoubleClick

        If lb_favorites.SelectedItem Is Nothing Then Exit Sub

        ' FileMode.Open throws if the file is gone since the list was built.
        fs = New IO.FileStream(installFolder & "favorites/" & lb_favorites.SelectedItem & ".url", IO.FileMode.Open)
        sr = New IO.StreamReader(fs)
        EndOfFile = sr.ReadLine()
        ' Reading goes on past blank lines to the end of the file.
        While EndOfFile IsNot Nothing
            Dim newString As String
            newString = EndOfFile
            ' Any line starting with "URL" matches and each match overwrites the last, so the last
            ' one wins. Example: "URL=abc" gives "abc"; a line "URL" with no "=" gives IndexOf -1,
            ' plus 1 is 0, so the whole line is kept.
            If newString.IndexOf("URL") = 0 Then
                favoritesURL = newString.Substring(newString.IndexOf("=") + 1)
            End If
            EndOfFile = sr.ReadLine()

        End While

        ' Closing the reader also closes the stream, and a second close of the stream has no
        ' effect.
        fs.Close()
        sr.Close()

        Me.Close()

    End Sub

  
    Private Sub lb_favorites_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lb_favorites.MouseDown


    End Sub

   

    Private Sub lb_favorites_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lb_favorites.MouseMove


    End Sub

   

    Private Sub lb_favorites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb_favorites.Click

    End Sub

    Private Sub ShowFavorites_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        lb_favorites.Dispose()
        System.GC.Collect()

    End Sub

    Private Sub DelToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelToolStripMenuItem1.Click
        Dim sItem As String

        sItem = lb_favorites.SelectedItem
        System.IO.File.Delete(installFolder & "favorites/" & sItem & ".url")
        lb_favorites.Items.Clear()
        ' Load ignores its arguments, so calling it with Nothing just refills the cleared list
        ' from disk.
        ShowFavorites_Load(Nothing, Nothing)
    End Sub
End Class
