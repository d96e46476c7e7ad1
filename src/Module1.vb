Option Explicit On
Imports Microsoft.Win32

''' <summary>
''' Holds program-wide state shared across forms: popup-blocker flags, a favorites URL, form
''' references and the install folder used for file paths. It also has two functions that shift each
''' character of a string by its position, one undoing the other.
''' </summary>
Module Module1

    Friend PopupBlockerOn As Boolean
    Friend BlockAllPopups As Boolean

    Friend favoritesURL As String
    Friend frmform1 As Form1

    Friend frmSettings As Settings

    ' The program's own folder (where SecurityBrowser.exe is): icons, favorites, precords.txt, temp.txt.
    Friend ReadOnly installFolder As String = System.IO.Path.GetDirectoryName(GetType(Module1).Assembly.Location) & "/"

    ''' <summary>
    ''' Adds the 1-based position to each character code: "ab" gives 'a'+1 and 'b'+2, so "bd".
    ''' </summary>
    Friend Function ConvertString(ByVal value As String)
        Dim x As Short, result As String
        Dim y As Char
        x = CShort(value.Length)
        result = ""
        Dim a As Char
        Dim b As Short
        For b = 0 To x - 1
            a = value.Chars(b)
            y = Chr(Asc(a) + (b + 1))
            result = result + y
        Next b
        Return result
    End Function


    ''' <summary>
    ''' Undoes ConvertString by subtracting the position, so "bd" gives back "ab". If Chr rejects a
    ''' shifted code, the input is returned unchanged.
    ''' </summary>
    Friend Function convertString2(ByVal value As String)
        Dim i As Short
        Dim result As String
        Dim new_char As Char
        result = ""
        Try
            For i = 0 To value.Length - 1

                new_char = Chr(Asc(value.Chars(i)) - (i + 1))

                result = result & new_char
            Next i

            Return result
        Catch ex As Exception
            Return value
        End Try

    End Function


End Module
