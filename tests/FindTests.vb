Imports SecurityBrowser

''' <summary>
''' Drives the Find dialog on a served page and checks the selection it leaves in the page's text
''' view.
''' </summary>
Public Class FindTests

    ' Find Next selects the first match of the text in the page, by the dialog's options.
    <Theory>
    <InlineData(False, False, 0)>
    <InlineData(True, False, 0)>
    <InlineData(False, True, 7)>
    <InlineData(True, True, 13)>
    Public Sub FindNext_SelectsTheFirstMatch(ByVal matchCase As Boolean, ByVal wholeWord As Boolean, ByVal expected As Integer)
        ' Worked positions in "tulips Tulip tulip": "tulips" starts at 0, "Tulip" at 7 and "tulip"
        ' at 13. Ignoring case, TULIP first matches inside "tulips" at 0, and with case on,
        ' "tulip" also matches there. Whole word skips "tulips", so the match lands on "Tulip" at
        ' 7, or on "tulip" at 13 when case must match as well.
        Dim flowers As String = Pages.Serve("flowers.htm", "<html><body><p>tulips Tulip tulip</p></body></html>")
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            browser.Go(flowers)
            browser.Post(Sub() browser.Form.FindOnThisPagectlFToolStripMenuItem.PerformClick())
            Dim dialog As Find = browser.WaitForDialog(Of Find)()
            dialog.Invoke(Sub()
                              dialog.cbFind.Text = If(matchCase, "tulip", "TULIP")
                              dialog.ch_match_case.Checked = matchCase
                              dialog.ch_match_whole_word.Checked = wholeWord
                              dialog.btnFindNext.PerformClick()
                          End Sub)
            ' Find Next closes the dialog once it has made a match, so the dialog closing shows
            ' that the selection is ready to read.
            browser.WaitFor(Function() Not dialog.Visible, "the dialog to close")
            Dim view As TextBox = browser.Value(Function() CType(browser.Page.Controls(0), TextBox))
            Assert.Equal(expected, browser.Value(Function() view.SelectionStart))
            Assert.Equal(5, browser.Value(Function() view.SelectionLength))
        End Using
    End Sub

    <Fact>
    Public Sub FindNext_WithNoText_DoesNothingAndStaysOpen()
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            browser.Post(Sub() browser.Form.FindOnThisPagectlFToolStripMenuItem.PerformClick())
            Dim dialog As Find = browser.WaitForDialog(Of Find)()
            ' With an empty search box the click changes nothing: the dialog stays visible and no
            ' text is selected. Cancel then closes it before the browser is disposed.
            dialog.Invoke(Sub() dialog.btnFindNext.PerformClick())
            Assert.True(dialog.Invoke(Function() dialog.Visible))
            Assert.Equal(0, browser.Value(Function() CType(browser.Page.Controls(0), TextBox).SelectionLength))
            dialog.Invoke(Sub() dialog.btnCancel.PerformClick())
        End Using
    End Sub

End Class
