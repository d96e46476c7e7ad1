' Stand-in for the Internet Transfer ActiveX control (AxInetCtlsObjects.AxInet): OpenURL downloads
' the address for real through System.Net and returns its text, before it returns.
Imports System.ComponentModel
Imports System.Net

Namespace AxInetCtlsObjects

    Public Class AxInet
        Inherits Control
        Implements ISupportInitialize

        Private busy As Boolean

        Public Property OcxState As AxHost.State

        Public ReadOnly Property StillExecuting As Boolean
            Get
                Return busy
            End Get
        End Property

        Public Function OpenURL(ByVal url As Object) As Object
            busy = True
            Try
                Using client As New WebClient()
                    client.Encoding = System.Text.Encoding.UTF8
                    Return client.DownloadString(CStr(url))
                End Using
            Finally
                busy = False
            End Try
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
