' Builds the form, releases its designer components on disposal, and holds the fields shared by
' the rest of the partial class: a web service client, navigation flags, drawing settings and
' toolbar, menubar and resize switches.
Imports System.Web.Mail
Imports SecurityBrowser.Form1

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Designer components are released only on an explicit dispose (disposing is True), while the
    ''' base Dispose still runs in both cases.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "Declarations"

    Dim ws As New SecurityBrowser.galmelia.Service1

    Dim getinfo As Boolean = True

    Dim gohome As Boolean = True
    ''' <summary>
    ''' Declared with upper bound 0, so each array starts with exactly one element.
    ''' </summary>
    Dim BackButtonArray(0) As Boolean
    Dim ForwardButtonArray(0) As Boolean
    Dim currentDomain As AppDomain = System.AppDomain.CurrentDomain

    Dim htmlcolor As String = "blue"
    Dim blackPen As New Pen(Color.Black, 3)

    Dim old_domain As String = ""
    Dim go_password As Boolean = False

    Dim noLogin() As String = New String(0) {}

#End Region

#Region "Common Declarations"

    Dim GetHwndOnce As Boolean = False
    Public ToolbarVisible As Boolean = True
    Public MenubarVisible As Boolean = True
    Public WindowResizable As Boolean = True

#End Region

End Class
