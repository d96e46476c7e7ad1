' Calls a SOAP web service with four operations that take no arguments and each return one string,
' and offers each operation three ways: a blocking call, a Begin/End pair built on IAsyncResult,
' and an Async call that reports through a Completed event. Every path goes through the base
' SoapHttpClientProtocol's Invoke, BeginInvoke or InvokeAsync with an empty argument array and
' reads the string from element 0 of the returned object array. The event path runs InvokeAsync,
' then a private On…OperationCompleted callback, then RaiseEvent with a typed event-args class
' that keeps the raw results and rethrows any error when Result is read. The endpoint comes from
' application settings, and a flag records whether the credential setting was chosen, so that
' moving off a localhost endpoint can undo credentials that were switched on automatically.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace galmelia
    
    ''' <summary>
    ''' Proxy for the binding named Service1Soap; its SOAP requests use the namespace given here,
    ''' and DebuggerStepThrough makes the debugger step over its members rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://tempuri.org/obbevik/Service1")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for GetSearchStringAsync, created on first use and then reused; the
        ''' three fields below play the same role for the other operations.
        ''' </summary>
        Private GetSearchStringOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GethelpURLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUpdateLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential setting counts as chosen, either by a caller or by the
        ''' constructor for a non-local endpoint; while it is False, the Url setter may switch
        ''' default credentials off by itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs this class's Url setter, before the credential flag
            ' has been settled.
            Me.Url = Global.SecurityBrowser.My.MySettings.Default.SecurityBrowser_galmelia_Service1
            ' A localhost endpoint on port 1024 or above gets default credentials, but the flag
            ' stays False so a later move to a non-local URL can undo that; for any other endpoint
            ' the flag becomes True and later Url changes leave credentials alone.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also adjust the credential
        ''' setting.
        ''' </summary>
        Public Shadows Property Url() As String
            <System.Diagnostics.DebuggerStepThroughAttribute()>  _
            Get
                Return MyBase.Url
            End Get
            <System.Diagnostics.DebuggerStepThroughAttribute()>  _
            Set
                ' Credentials are cleared only when all three hold: the current endpoint is local,
                ' the setting was never chosen, and the new endpoint is not local. Example: built
                ' with a localhost:8080 URL (credentials on, flag False), then given a non-local
                ' URL, credentials go off; given localhost:9000 instead, they stay on. The test
                ' must run before the base URL is replaced, because it compares the old value with
                ' the new one.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' The base property is set directly so the flag stays False; going through
                    ' Me.UseDefaultCredentials would set it True.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            <System.Diagnostics.DebuggerStepThroughAttribute()>  _
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            <System.Diagnostics.DebuggerStepThroughAttribute()>  _
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, marks the setting as chosen, so later
                ' Url changes never alter it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised only by its operation's Async overloads; the blocking and
        ''' Begin/End forms never raise it.
        ''' </summary>
        Public Event GetSearchStringCompleted As GetSearchStringCompletedEventHandler
        
        Public Event GethelpURLCompleted As GethelpURLCompletedEventHandler
        
        Public Event GetProductVersionCompleted As GetProductVersionCompletedEventHandler
        
        Public Event GetUpdateLocationCompleted As GetUpdateLocationCompletedEventHandler
        
        ''' <summary>
        ''' Sent as document/literal with wrapped parameters: the request body is one element named
        ''' after the operation, and the response element's content comes back as results(0).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/obbevik/Service1/GetSearchString", RequestNamespace:="http://tempuri.org/obbevik/Service1", ResponseNamespace:="http://tempuri.org/obbevik/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSearchString() As String
            ' New Object(-1) {} is an empty array because the operation takes no arguments; Invoke
            ' blocks until the response arrives and throws on a SOAP fault or a transport failure.
            Dim results() As Object = Me.Invoke("GetSearchString", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Returns at once; the IAsyncResult must later be passed to EndGetSearchString, which
        ''' waits for completion and rethrows any failure.
        ''' </summary>
        Public Function BeginGetSearchString(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetSearchString", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetSearchString(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call with no userState, so the completed event reports UserState as Nothing.
        ''' </summary>
        Public Overloads Sub GetSearchStringAsync()
            Me.GetSearchStringAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed back unchanged in the event args and is the key CancelAsync uses to
        ''' find this call.
        ''' </summary>
        Public Overloads Sub GetSearchStringAsync(ByVal userState As Object)
            If (Me.GetSearchStringOperationCompleted Is Nothing) Then
                Me.GetSearchStringOperationCompleted = AddressOf Me.OnGetSearchStringOperationCompleted
            End If
            ' Returns at once; the callback is posted through the synchronization context captured
            ' here, so a call started on a UI thread completes on that thread.
            Me.InvokeAsync("GetSearchString", New Object(-1) {}, Me.GetSearchStringOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSearchStringOperationCompleted(ByVal arg As Object)
            ' GetSearchStringCompletedEvent is the delegate field VB creates for the event; while
            ' no handler is attached it is Nothing and the outcome, error included, is dropped.
            If (Not (Me.GetSearchStringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole results array is passed on; the string is only cast, and any error
                ' rethrown, when a handler reads Result.
                RaiseEvent GetSearchStringCompleted(Me, New GetSearchStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking, Begin/End and event-based pattern as GetSearchString, for the GethelpURL
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/obbevik/Service1/GethelpURL", RequestNamespace:="http://tempuri.org/obbevik/Service1", ResponseNamespace:="http://tempuri.org/obbevik/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GethelpURL() As String
            Dim results() As Object = Me.Invoke("GethelpURL", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGethelpURL(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GethelpURL", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGethelpURL(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GethelpURLAsync()
            Me.GethelpURLAsync(Nothing)
        End Sub
        
        Public Overloads Sub GethelpURLAsync(ByVal userState As Object)
            If (Me.GethelpURLOperationCompleted Is Nothing) Then
                Me.GethelpURLOperationCompleted = AddressOf Me.OnGethelpURLOperationCompleted
            End If
            Me.InvokeAsync("GethelpURL", New Object(-1) {}, Me.GethelpURLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGethelpURLOperationCompleted(ByVal arg As Object)
            If (Not (Me.GethelpURLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GethelpURLCompleted(Me, New GethelpURLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as GetSearchString, for the GetProductVersion operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/obbevik/Service1/GetProductVersion", RequestNamespace:="http://tempuri.org/obbevik/Service1", ResponseNamespace:="http://tempuri.org/obbevik/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProductVersion() As String
            Dim results() As Object = Me.Invoke("GetProductVersion", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetProductVersion(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetProductVersion", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetProductVersion(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetProductVersionAsync()
            Me.GetProductVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetProductVersionAsync(ByVal userState As Object)
            If (Me.GetProductVersionOperationCompleted Is Nothing) Then
                Me.GetProductVersionOperationCompleted = AddressOf Me.OnGetProductVersionOperationCompleted
            End If
            Me.InvokeAsync("GetProductVersion", New Object(-1) {}, Me.GetProductVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductVersionCompleted(Me, New GetProductVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as GetSearchString, for the GetUpdateLocation operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/obbevik/Service1/GetUpdateLocation", RequestNamespace:="http://tempuri.org/obbevik/Service1", ResponseNamespace:="http://tempuri.org/obbevik/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUpdateLocation() As String
            Dim results() As Object = Me.Invoke("GetUpdateLocation", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetUpdateLocation(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUpdateLocation", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetUpdateLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetUpdateLocationAsync()
            Me.GetUpdateLocationAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetUpdateLocationAsync(ByVal userState As Object)
            If (Me.GetUpdateLocationOperationCompleted Is Nothing) Then
                Me.GetUpdateLocationOperationCompleted = AddressOf Me.OnGetUpdateLocationOperationCompleted
            End If
            Me.InvokeAsync("GetUpdateLocation", New Object(-1) {}, Me.GetUpdateLocationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUpdateLocationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUpdateLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUpdateLocationCompleted(Me, New GetUpdateLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the Async call started with this userState; it still completes through its
        ''' callback with Cancelled set, and reading Result then throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Outcome of one GetSearchStringAsync call: the base class holds Error, Cancelled and
    ''' UserState, and this class adds the raw results array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSearchStringCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws first if the call failed (wrapping Error) or was cancelled, so results(0)
                ' is only read after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as GetSearchStringCompletedEventArgs, for GethelpURL.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GethelpURLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as GetSearchStringCompletedEventArgs, for GetProductVersion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as GetSearchStringCompletedEventArgs, for GetUpdateLocation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetUpdateLocationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signatures for the four Completed events; sender is the Service1 instance that
    ''' raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetSearchStringCompletedEventHandler(ByVal sender As Object, ByVal e As GetSearchStringCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GethelpURLCompletedEventHandler(ByVal sender As Object, ByVal e As GethelpURLCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetProductVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductVersionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetUpdateLocationCompletedEventHandler(ByVal sender As Object, ByVal e As GetUpdateLocationCompletedEventArgs)
End Namespace
