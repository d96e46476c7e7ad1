' Stand-in for mshtml, IE's document object model: an HTMLDocument over the page the browser
' stand-in loaded, parsed with HtmlAgilityPack. It holds what the browser calls: the title and
' url, the elements of a tag with their name, type and a settable value, and a text range that
' finds text (4 = match case, 2 = whole word) and selects it in the browser's view.
Imports System.Text
Imports System.Text.RegularExpressions
Imports HtmlAgilityPack

Namespace mshtml

    Public Interface HTMLTextAreaElement
        ReadOnly Property name As String
        ReadOnly Property type As String
        Property value As String
    End Interface

    Public Interface IHTMLBodyElement
        Function createTextRange() As IHTMLTxtRange
    End Interface

    Public Interface IHTMLTxtRange
        Function findText(ByVal text As String, ByVal count As Integer, ByVal flags As Integer) As Boolean
        Sub [select]()
    End Interface

    Public Class HTMLDocument
        Implements IHTMLBodyElement

        Private Shared ReadOnly blocks As String() = {"p", "div", "br", "h1", "h2", "h3", "h4", "h5", "h6", "li", "tr", "form", "table", "hr"}
        Private ReadOnly page As New HtmlAgilityPack.HtmlDocument()
        Private ReadOnly address As String
        Private ReadOnly browser As AxSHDocVw.AxWebBrowser

        Friend Sub New(ByVal html As String, ByVal url As String, ByVal browser As AxSHDocVw.AxWebBrowser)
            page.LoadHtml(html)
            address = url
            Me.browser = browser
        End Sub

        Public ReadOnly Property title As String
            Get
                Dim node As HtmlNode = page.DocumentNode.SelectSingleNode("//title")
                If node Is Nothing Then Return ""
                Return HtmlEntity.DeEntitize(node.InnerText).Trim()
            End Get
        End Property

        Public ReadOnly Property url As String
            Get
                Return address
            End Get
        End Property

        ''' <summary>
        ''' Gives the document itself, not the body element that mshtml returns.
        ''' </summary>
        Public ReadOnly Property body As Object
            Get
                Return Me
            End Get
        End Property

        Public Function getElementsByTagName(ByVal tagName As String) As HTMLElementCollection
            Dim found As New List(Of HTMLTextAreaElement)
            For Each node As HtmlNode In page.DocumentNode.Descendants(tagName.ToLower())
                ' Every element found, whatever its tag, is wrapped as an input. For a textarea,
                ' value is therefore read from its value attribute and not from its text, unlike
                ' IE.
                found.Add(New HTMLInputElement(node, Me))
            Next
            Return New HTMLElementCollection(found)
        End Function

        Public Function createTextRange() As IHTMLTxtRange Implements IHTMLBodyElement.createTextRange
            Return New TextRange(Me)
        End Function

        ' The page as the browser's view shows it: text by lines, inputs as [value].
        Friend ReadOnly Property Text As String
            Get
                Dim out As New StringBuilder()
                Render(page.DocumentNode, out)
                Dim lines As New List(Of String)
                For Each line As String In out.ToString().Split(ControlChars.Lf)
                    If line.Trim() <> "" Then lines.Add(line.Trim())
                Next
                Return String.Join(ControlChars.CrLf, lines)
            End Get
        End Property

        Friend ReadOnly Property Scripts As String
            Get
                Dim out As New StringBuilder()
                For Each node As HtmlNode In page.DocumentNode.Descendants("script")
                    out.AppendLine(node.InnerText)
                Next
                Return out.ToString()
            End Get
        End Property

        Friend Sub Changed()
            browser.ShowPage()
        End Sub

        Friend Sub SelectText(ByVal start As Integer, ByVal length As Integer)
            browser.ShowSelection(start, length)
        End Sub

        Private Shared Sub Render(ByVal node As HtmlNode, ByVal out As StringBuilder)
            If node.NodeType = HtmlNodeType.Text Then
                out.Append(Regex.Replace(HtmlEntity.DeEntitize(node.InnerText), "\s+", " "))
                Return
            End If
            If node.NodeType = HtmlNodeType.Comment OrElse node.Name = "script" OrElse node.Name = "style" OrElse node.Name = "title" Then Return
            If node.Name = "input" Then
                Dim value As String = HtmlEntity.DeEntitize(node.GetAttributeValue("value", ""))
                Select Case node.GetAttributeValue("type", "text").ToLower()
                    Case "hidden"
                    Case "password"
                        out.Append("[" & New String("*"c, value.Length) & "] ")
                    Case Else
                        out.Append("[" & value & "] ")
                End Select
            End If
            For Each child As HtmlNode In node.ChildNodes
                Render(child, out)
            Next
            If Array.IndexOf(blocks, node.Name) >= 0 Then out.Append(ControlChars.Lf)
        End Sub

    End Class

    Public Class HTMLElementCollection
        Private ReadOnly elements As List(Of HTMLTextAreaElement)

        Friend Sub New(ByVal elements As List(Of HTMLTextAreaElement))
            Me.elements = elements
        End Sub

        ' Nothing past the last element, as IE gives.
        Public Function item(ByVal index As Object) As Object
            Dim i As Integer = CInt(index)
            If i < 0 OrElse i >= elements.Count Then Return Nothing
            Return elements(i)
        End Function
    End Class

    Friend Class HTMLInputElement
        Implements HTMLTextAreaElement

        Private ReadOnly node As HtmlNode
        Private ReadOnly owner As HTMLDocument

        Friend Sub New(ByVal node As HtmlNode, ByVal owner As HTMLDocument)
            Me.node = node
            Me.owner = owner
        End Sub

        Public ReadOnly Property name As String Implements HTMLTextAreaElement.name
            Get
                Return node.GetAttributeValue("name", CStr(Nothing))
            End Get
        End Property

        ' An input with no type attribute is a text box, as in IE.
        Public ReadOnly Property type As String Implements HTMLTextAreaElement.type
            Get
                Return node.GetAttributeValue("type", "text").ToLower()
            End Get
        End Property

        Public Property value As String Implements HTMLTextAreaElement.value
            Get
                Return HtmlEntity.DeEntitize(node.GetAttributeValue("value", ""))
            End Get
            Set(ByVal v As String)
                node.SetAttributeValue("value", HtmlEntity.Entitize(If(v, "")))
                owner.Changed()
            End Set
        End Property
    End Class

    Friend Class TextRange
        Implements IHTMLTxtRange

        Private ReadOnly owner As HTMLDocument
        Private start As Integer
        Private length As Integer

        Friend Sub New(ByVal owner As HTMLDocument)
            Me.owner = owner
        End Sub

        Public Function findText(ByVal text As String, ByVal count As Integer, ByVal flags As Integer) As Boolean Implements IHTMLTxtRange.findText
            Dim page As String = owner.Text
            ' Only flags 2 and 4 are honoured, and count is ignored, so a negative count does not
            ' search backward as it does in IE.
            Dim comparison As StringComparison = If((flags And 4) = 4, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim at As Integer = page.IndexOf(text, start, comparison)
            While at >= 0 AndAlso (flags And 2) = 2 AndAlso Not IsWord(page, at, text.Length)
                at = page.IndexOf(text, at + 1, comparison)
            End While
            If at < 0 Then Return False
            start = at
            length = text.Length
            Return True
        End Function

        Public Sub [select]() Implements IHTMLTxtRange.select
            owner.SelectText(start, length)
        End Sub

        Private Shared Function IsWord(ByVal page As String, ByVal at As Integer, ByVal length As Integer) As Boolean
            Return (at = 0 OrElse Not Char.IsLetterOrDigit(page(at - 1))) AndAlso
                (at + length = page.Length OrElse Not Char.IsLetterOrDigit(page(at + length)))
        End Function
    End Class

End Namespace
