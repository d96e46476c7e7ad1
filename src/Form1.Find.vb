Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    ' Finds text in the current tab's page and selects the first match. flag is findText's:
    ' 4 = match case, 2 = match whole word, 6 = both.
    Friend Sub HighliteText(ByVal text As String, ByVal flag As Integer)
        browser2 = CType(TabStrip1.Controls(selectedTab).Controls(0), AxSHDocVw.AxWebBrowser)
        doc = CType(browser2.Document, mshtml.HTMLDocument)
        Dim range As mshtml.IHTMLTxtRange = CType(doc.body, mshtml.IHTMLBodyElement).createTextRange()
        If range.findText(text, 0, flag) Then range.select()
    End Sub

End Class
