' Stand-in for Internet Explorer's WebBrowser ActiveX control (AxSHDocVw, SHDocVw). There is no
' COM here: this Control loads the address itself (http(s) through System.Net, files from disk;
' a page that can't be had gives an error page), keeps a back/forward history, shows the page as
' text and raises IE's events later, through the message loop. A page's window.open(url, name,
' features) raises NewWindow2. ExecWB print only reports the page it was asked to print.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace SHDocVw

    Public Enum OLECMDID
        OLECMDID_PRINT = 6
    End Enum

    Public Enum OLECMDEXECOPT
        OLECMDEXECOPT_PROMPTUSER = 1
    End Enum

    Public Interface InternetExplorer
        Property Visible As Boolean
        Sub Quit()
    End Interface

    ' The IE application object: the browser holds one and never shows it.
    Public Class InternetExplorerClass
        Implements InternetExplorer

        Public Property Visible As Boolean Implements InternetExplorer.Visible

        ''' <summary>
        ''' This only clears Visible. The real InternetExplorer.Quit closes the IE application.
        ''' </summary>
        Public Sub Quit() Implements InternetExplorer.Quit
            Visible = False
        End Sub
    End Class

End Namespace

Namespace AxSHDocVw

    Public Class DWebBrowserEvents2_BeforeNavigate2Event
        Public pDisp As Object
        Public uRL As Object
        Public cancel As Boolean
        Public Sub New(ByVal pDisp As Object, ByVal uRL As Object, ByVal cancel As Boolean)
            Me.pDisp = pDisp
            Me.uRL = uRL
            Me.cancel = cancel
        End Sub
    End Class

    Public Class DWebBrowserEvents2_DocumentCompleteEvent
        Public pDisp As Object
        Public uRL As Object
        Public Sub New(ByVal pDisp As Object, ByVal uRL As Object)
            Me.pDisp = pDisp
            Me.uRL = uRL
        End Sub
    End Class

    Public Class DWebBrowserEvents2_CommandStateChangeEvent
        Public command As Integer
        Public enable As Boolean
        Public Sub New(ByVal command As Integer, ByVal enable As Boolean)
            Me.command = command
            Me.enable = enable
        End Sub
    End Class

    Public Class DWebBrowserEvents2_NewWindow2Event
        Public ppDisp As Object
        Public cancel As Boolean
        Public Sub New(ByVal ppDisp As Object, ByVal cancel As Boolean)
            Me.ppDisp = ppDisp
            Me.cancel = cancel
        End Sub
    End Class

    Public Class DWebBrowserEvents2_ProgressChangeEvent
        Public progress As Integer
        Public progressMax As Integer
        Public Sub New(ByVal progress As Integer, ByVal progressMax As Integer)
            Me.progress = progress
            Me.progressMax = progressMax
        End Sub
    End Class

    Public Class DWebBrowserEvents2_StatusTextChangeEvent
        Public text As String
        Public Sub New(ByVal text As String)
            Me.text = text
        End Sub
    End Class

    Public Class DWebBrowserEvents2_TitleChangeEvent
        Public text As String
        Public Sub New(ByVal text As String)
            Me.text = text
        End Sub
    End Class

    Public Class DWebBrowserEvents2_WindowSetHeightEvent
        Public height As Integer
        Public Sub New(ByVal height As Integer)
            Me.height = height
        End Sub
    End Class

    Public Class DWebBrowserEvents2_WindowSetWidthEvent
        Public width As Integer
        Public Sub New(ByVal width As Integer)
            Me.width = width
        End Sub
    End Class

    Public Class DWebBrowserEvents2_OnToolBarEvent
        Public toolBar As Boolean
        Public Sub New(ByVal toolBar As Boolean)
            Me.toolBar = toolBar
        End Sub
    End Class

    Public Class DWebBrowserEvents2_OnMenuBarEvent
        Public menuBar As Boolean
        Public Sub New(ByVal menuBar As Boolean)
            Me.menuBar = menuBar
        End Sub
    End Class

    Public Class DWebBrowserEvents2_WindowSetResizableEvent
        Public resizable As Boolean
        Public Sub New(ByVal resizable As Boolean)
            Me.resizable = resizable
        End Sub
    End Class

    Public Delegate Sub DWebBrowserEvents2_BeforeNavigate2EventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_BeforeNavigate2Event)
    Public Delegate Sub DWebBrowserEvents2_DocumentCompleteEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_DocumentCompleteEvent)
    Public Delegate Sub DWebBrowserEvents2_CommandStateChangeEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_CommandStateChangeEvent)
    Public Delegate Sub DWebBrowserEvents2_NewWindow2EventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NewWindow2Event)
    Public Delegate Sub DWebBrowserEvents2_ProgressChangeEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_ProgressChangeEvent)
    Public Delegate Sub DWebBrowserEvents2_StatusTextChangeEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_StatusTextChangeEvent)
    Public Delegate Sub DWebBrowserEvents2_TitleChangeEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_TitleChangeEvent)
    Public Delegate Sub DWebBrowserEvents2_WindowSetHeightEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_WindowSetHeightEvent)
    Public Delegate Sub DWebBrowserEvents2_WindowSetWidthEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_WindowSetWidthEvent)
    Public Delegate Sub DWebBrowserEvents2_OnToolBarEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_OnToolBarEvent)
    Public Delegate Sub DWebBrowserEvents2_OnMenuBarEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_OnMenuBarEvent)
    Public Delegate Sub DWebBrowserEvents2_WindowSetResizableEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_WindowSetResizableEvent)

    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        ' The printer: each page ExecWB was asked to print, in order.
        Public Shared ReadOnly PrintedPages As New List(Of String)

        Private Shared ReadOnly windowOpen As New Regex("window\.open\(\s*['""]([^'""]*)['""](?:\s*,\s*['""]([^'""]*)['""])?(?:\s*,\s*['""]([^'""]*)['""])?")

        Private ReadOnly view As New TextBox()
        ' Events are posted through this control's handle, made on the thread that made the browser.
        Private ReadOnly poster As New Control()
        Private ReadOnly history As New List(Of String)
        Private historyIndex As Integer = -1
        Private loadNumber As Integer
        Private loading As Boolean
        Private current As String = ""
        Private page As mshtml.HTMLDocument

        Public Event BeforeNavigate2 As DWebBrowserEvents2_BeforeNavigate2EventHandler
        Public Event DocumentComplete As DWebBrowserEvents2_DocumentCompleteEventHandler
        Public Event CommandStateChange As DWebBrowserEvents2_CommandStateChangeEventHandler
        Public Event NewWindow2 As DWebBrowserEvents2_NewWindow2EventHandler
        Public Event ProgressChange As DWebBrowserEvents2_ProgressChangeEventHandler
        Public Event StatusTextChange As DWebBrowserEvents2_StatusTextChangeEventHandler
        Public Event TitleChange As DWebBrowserEvents2_TitleChangeEventHandler
        Public Event WindowSetHeight As DWebBrowserEvents2_WindowSetHeightEventHandler
        Public Event WindowSetWidth As DWebBrowserEvents2_WindowSetWidthEventHandler
        Public Event OnToolBar As DWebBrowserEvents2_OnToolBarEventHandler
        Public Event OnMenuBar As DWebBrowserEvents2_OnMenuBarEventHandler
        Public Event WindowSetResizable As DWebBrowserEvents2_WindowSetResizableEventHandler
        Public Event DownloadBegin As EventHandler
        Public Event DownloadComplete As EventHandler

        Public Sub New()
            view.Multiline = True
            view.ReadOnly = True
            view.HideSelection = False
            view.ScrollBars = ScrollBars.Vertical
            view.Dock = DockStyle.Fill
            Controls.Add(view)
            Dim made As IntPtr = poster.Handle
        End Sub

        Public Property OcxState As AxHost.State
        ''' <summary>
        ''' Only stored. No window is registered for target-name lookup the way IE registers one.
        ''' </summary>
        Public Property RegisterAsBrowser As Boolean

        ' The automation object a NewWindow2 handler hands back: the browser itself.
        Public ReadOnly Property Application As Object
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property LocationURL As String
            Get
                Return current
            End Get
        End Property

        Public ReadOnly Property LocationName As String
            Get
                If page Is Nothing OrElse page.title = "" Then Return current
                Return page.title
            End Get
        End Property

        Public ReadOnly Property Document As Object
            Get
                Return page
            End Get
        End Property

        Public Sub Navigate2(ByVal URL As Object)
            If URL Is Nothing Then Throw New ArgumentNullException("URL")
            Dim address As String = CStr(URL)
            Post(Sub() Go(address, -1))
        End Sub

        Public Sub GoBack()
            ' With no earlier page, this stub does nothing, whereas the IE control fails with an
            ' error.
            If historyIndex > 0 Then Post(Sub() Go(history(historyIndex - 1), historyIndex - 1))
        End Sub

        Public Sub GoForward()
            If historyIndex < history.Count - 1 Then Post(Sub() Go(history(historyIndex + 1), historyIndex + 1))
        End Sub

        Public Sub Refresh2()
            If historyIndex >= 0 Then Post(Sub() Go(current, historyIndex))
        End Sub

        Public Sub [Stop]()
            loadNumber += 1
            If loading Then
                loading = False
                RaiseEvent DownloadComplete(Me, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>
        ''' cmdexecopt, pvaIn and pvaOut are ignored, so no print dialog appears even with
        ''' OLECMDEXECOPT_PROMPTUSER. Every command other than print does nothing here, whereas IE
        ''' carries them out.
        ''' </summary>
        Public Sub ExecWB(ByVal cmdID As SHDocVw.OLECMDID, ByVal cmdexecopt As SHDocVw.OLECMDEXECOPT, ByRef pvaIn As Object, ByRef pvaOut As Object)
            If cmdID = SHDocVw.OLECMDID.OLECMDID_PRINT Then
                SyncLock PrintedPages
                    PrintedPages.Add(current)
                End SyncLock
                Console.WriteLine("print: " & current)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Shows the page's text, then selects start..start+length in it (the find dialog's match).
        Friend Sub ShowPage()
            view.Text = page.Text
        End Sub

        Friend Sub ShowSelection(ByVal start As Integer, ByVal length As Integer)
            view.Focus()
            view.Select(start, length)
            view.ScrollToCaret()
        End Sub

        ' Mono skips the layout of a hidden browser, so the view is laid out again when shown.
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            PerformLayout()
            MyBase.OnVisibleChanged(e)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then poster.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub Post(ByVal action As MethodInvoker)
            If Not poster.IsDisposed Then poster.BeginInvoke(action)
        End Sub

        ' Loads address on a worker thread; historyIndex -1 adds a new history entry.
        Private Sub Go(ByVal address As String, ByVal target As Integer)
            Dim before As New DWebBrowserEvents2_BeforeNavigate2Event(Me, address, False)
            RaiseEvent BeforeNavigate2(Me, before)
            If before.cancel Then Return
            loadNumber += 1
            Dim number As Integer = loadNumber
            loading = True
            RaiseEvent DownloadBegin(Me, EventArgs.Empty)
            RaiseEvent StatusTextChange(Me, New DWebBrowserEvents2_StatusTextChangeEvent("Opening " & address))
            ThreadPool.QueueUserWorkItem(
                Sub(state)
                    Dim url As String = address, html As String = Nothing, failure As String = Nothing
                    Try
                        Dim where As Uri = MakeUri(address)
                        url = where.AbsoluteUri
                        html = Fetch(where)
                        url = where.AbsoluteUri
                    Catch ex As Exception
                        failure = ex.Message
                    End Try
                    Try
                        Post(Sub() Loaded(number, url, target, html, failure))
                    Catch ex As Exception
                    End Try
                End Sub)
        End Sub

        Private Shared Function MakeUri(ByVal address As String) As Uri
            If address = "" Then Return New Uri("about:blank")
            If File.Exists(address) Then Return New Uri(Path.GetFullPath(address))
            Dim result As Uri = Nothing
            If Uri.TryCreate(address, UriKind.Absolute, result) Then Return result
            Return New Uri("http://" & address)
        End Function

        ' Gives back the page; where becomes the address it came from after any redirect, as IE shows it.
        Private Shared Function Fetch(ByRef where As Uri) As String
            If where.Scheme = "about" Then Return "<html><head><title></title></head><body></body></html>"
            If where.IsFile Then Return File.ReadAllText(where.LocalPath)
            ' A connection of its own for each page, and a time limit, as IE gives up on a silent server.
            Dim request As HttpWebRequest = CType(WebRequest.Create(where), HttpWebRequest)
            request.KeepAlive = False
            request.Timeout = 20000
            Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream(), System.Text.Encoding.UTF8)
                where = response.ResponseUri
                Return reader.ReadToEnd()
            End Using
        End Function

        Private Sub Loaded(ByVal number As Integer, ByVal url As String, ByVal target As Integer, ByVal html As String, ByVal failure As String)
            If number <> loadNumber OrElse IsDisposed Then Return
            loading = False
            If failure IsNot Nothing Then
                html = "<html><head><title>Cannot find server</title></head><body><h1>Cannot find server</h1><p>" &
                    WebUtility.HtmlEncode(url) & "</p><p>" & WebUtility.HtmlEncode(failure) & "</p></body></html>"
            End If
            If target < 0 Then
                history.RemoveRange(historyIndex + 1, history.Count - historyIndex - 1)
                history.Add(url)
                historyIndex = history.Count - 1
            Else
                historyIndex = target
            End If
            current = url
            page = New mshtml.HTMLDocument(html, url, Me)
            ShowPage()
            RaiseEvent ProgressChange(Me, New DWebBrowserEvents2_ProgressChangeEvent(100, 100))
            RaiseEvent CommandStateChange(Me, New DWebBrowserEvents2_CommandStateChangeEvent(2, historyIndex > 0))
            RaiseEvent CommandStateChange(Me, New DWebBrowserEvents2_CommandStateChangeEvent(1, historyIndex < history.Count - 1))
            RaiseEvent TitleChange(Me, New DWebBrowserEvents2_TitleChangeEvent(LocationName))
            RaiseEvent StatusTextChange(Me, New DWebBrowserEvents2_StatusTextChangeEvent("Done"))
            RaiseEvent DownloadComplete(Me, EventArgs.Empty)
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent(Me, url))
            If Not IsDisposed Then OpenPopups(page.Scripts)
        End Sub

        ' Each window.open(url, name, features) in the page's scripts asks the host for a window.
        Private Sub OpenPopups(ByVal scripts As String)
            ' No script is run. Each window.open found in the script text raises NewWindow2 once,
            ' even if IE would never reach that call. The window name in group 2 is not used to
            ' reuse a window already open.
            For Each call_ As Match In windowOpen.Matches(scripts)
                Dim e As New DWebBrowserEvents2_NewWindow2Event(Nothing, False)
                RaiseEvent NewWindow2(Me, e)
                Dim popup As AxWebBrowser = TryCast(e.ppDisp, AxWebBrowser)
                If Not e.cancel AndAlso popup IsNot Nothing Then
                    popup.OpenAsPopup(New Uri(New Uri(current), call_.Groups(1).Value).AbsoluteUri, call_.Groups(3).Value)
                End If
            Next
        End Sub

        ' The window features go to the new window's host before its page loads, as IE sends them.
        Private Sub OpenAsPopup(ByVal address As String, ByVal features As String)
            Post(
                Sub()
                    If features <> "" Then
                        Dim asked As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                        For Each feature As String In features.Split(","c)
                            Dim parts() As String = feature.Split("="c)
                            asked(parts(0).Trim()) = If(parts.Length > 1, parts(1).Trim().ToLower(), "yes")
                        Next
                        RaiseEvent OnToolBar(Me, New DWebBrowserEvents2_OnToolBarEvent(IsOn(asked, "toolbar")))
                        RaiseEvent OnMenuBar(Me, New DWebBrowserEvents2_OnMenuBarEvent(IsOn(asked, "menubar")))
                        RaiseEvent WindowSetResizable(Me, New DWebBrowserEvents2_WindowSetResizableEvent(IsOn(asked, "resizable")))
                        If asked.ContainsKey("width") Then RaiseEvent WindowSetWidth(Me, New DWebBrowserEvents2_WindowSetWidthEvent(CInt(asked("width"))))
                        If asked.ContainsKey("height") Then RaiseEvent WindowSetHeight(Me, New DWebBrowserEvents2_WindowSetHeightEvent(CInt(asked("height"))))
                    End If
                    Go(address, -1)
                End Sub)
        End Sub

        Private Shared Function IsOn(ByVal asked As Dictionary(Of String, String), ByVal name As String) As Boolean
            Return asked.ContainsKey(name) AndAlso (asked(name) = "yes" OrElse asked(name) = "1")
        End Function

    End Class

End Namespace
