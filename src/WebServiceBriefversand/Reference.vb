' Client proxy for a SOAP document-literal service with two operations, SendFile and
' TestePostVersendenBdz, each offered as a blocking call and as an event-based asynchronous call.
' The constructor takes the endpoint URL from application settings. When that URL points at
' localhost on a port of 1024 or above, it switches on default credentials and marks them as not
' explicitly chosen. The shadowed Url and UseDefaultCredentials properties share that flag, so
' moving from such a local URL to another host drops the automatic credentials unless a caller set
' them on purpose. Asynchronous calls go through InvokeAsync with a cached callback that wraps the
' results in an operation-specific args class and raises the matching Completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServiceBriefversand
    
    ''' <summary>
    ''' The binding namespace is the one used in each SOAP action and in the request and response
    ''' element namespaces below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceBriefversandSoap", [Namespace]:="http://terminal.daltarex.de/")>  _
    Public Class WebServiceBriefversand
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first asynchronous SendFile call and reused afterwards, so repeated calls
        ''' do not allocate a new delegate.
        ''' </summary>
        Private SendFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestePostVersendenBdzOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a local URL; any
        ''' explicit assignment, or a non-local URL at construction, makes it True. The Url setter
        ''' reads it to decide whether to switch credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = Global.ClientTerminal.My.MySettings.Default.AppBriefpost_WebServiceBriefversand_WebServiceBriefversand
            ' A URL that is neither Nothing nor empty but is not an absolute URI makes the Uri
            ' parse inside this check throw, so construction fails.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Order matters here. The shadowed setter marks the choice as explicit, and the
                ' next line resets the flag to False so the choice counts as automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local URL the current credential setting is treated as deliberate, so
                ' later Url changes never touch it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes to MyBase directly so the flag stays False; going through the
                    ' shadowed setter would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, disables the automatic reset in the
                ' Url setter for the life of this proxy.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event SendFileCompleted As SendFileCompletedEventHandler
        
        Public Event TestePostVersendenBdzCompleted As TestePostVersendenBdzCompletedEventHandler
        
        ''' <summary>
        ''' Wrapped literal style means the parameters become child elements of one SendFile request
        ''' element, and buffer is sent as base64 text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/SendFile", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendFile(ByVal Username As String, ByVal Password As String, ByVal OrderFolder As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal buffer() As Byte, ByVal filename As String, ByVal Papier As String, ByVal Kuvert As String, ByVal Druckart As String, ByVal Region As String, ByVal Druckmodus As String, ByVal Test As String) As System.Xml.XmlElement
            ' Invoke blocks until the response arrives and throws on a SOAP fault or a transport
            ' error. The array order must match this method's parameter order, because the values
            ' are serialized by position.
            Dim results() As Object = Me.Invoke("SendFile", New Object() {Username, Password, OrderFolder, buffer, filename, Papier, Kuvert, Druckart, Region, Druckmodus, Test})
            ' Element 0 holds the deserialized return value.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub SendFileAsync(ByVal Username As String, ByVal Password As String, ByVal OrderFolder As String, ByVal buffer() As Byte, ByVal filename As String, ByVal Papier As String, ByVal Kuvert As String, ByVal Druckart As String, ByVal Region As String, ByVal Druckmodus As String, ByVal Test As String)
            ' Delegates to the overload below with Nothing as userState.
            Me.SendFileAsync(Username, Password, OrderFolder, buffer, filename, Papier, Kuvert, Druckart, Region, Druckmodus, Test, Nothing)
        End Sub
        
        Public Overloads Sub SendFileAsync(ByVal Username As String, ByVal Password As String, ByVal OrderFolder As String, ByVal buffer() As Byte, ByVal filename As String, ByVal Papier As String, ByVal Kuvert As String, ByVal Druckart As String, ByVal Region As String, ByVal Druckmodus As String, ByVal Test As String, ByVal userState As Object)
            ' Lazy creation of the completion delegate, shared by every later SendFile call on
            ' this instance.
            If (Me.SendFileOperationCompleted Is Nothing) Then
                Me.SendFileOperationCompleted = AddressOf Me.OnSendFileOperationCompleted
            End If
            ' Returns at once. The completion callback is posted through an AsyncOperation tied to
            ' userState, so it runs on the synchronization context of the calling thread when one
            ' exists, such as a UI thread.
            Me.InvokeAsync("SendFile", New Object() {Username, Password, OrderFolder, buffer, filename, Papier, Kuvert, Druckart, Region, Druckmodus, Test}, Me.SendFileOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendFileOperationCompleted(ByVal arg As Object)
            ' SendFileCompletedEvent is the event's delegate field, which is Nothing while no
            ' handler is attached. In that case the result is dropped without building any args.
            If (Not (Me.SendFileCompletedEvent) Is Nothing) Then
                ' The callback state is an InvokeCompletedEventArgs. Its Results, Error, Cancelled
                ' and UserState are passed on so handlers read Result through the error check.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendFileCompleted(Me, New SendFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/TestePostVersendenBdz", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestePostVersendenBdz() As System.Xml.XmlElement
            ' New Object(-1) {} is an empty array, since the operation takes no parameters.
            Dim results() As Object = Me.Invoke("TestePostVersendenBdz", New Object(-1) {})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub TestePostVersendenBdzAsync()
            Me.TestePostVersendenBdzAsync(Nothing)
        End Sub
        
        Public Overloads Sub TestePostVersendenBdzAsync(ByVal userState As Object)
            ' Same lazy, cached callback as for SendFile, kept in its own field.
            If (Me.TestePostVersendenBdzOperationCompleted Is Nothing) Then
                Me.TestePostVersendenBdzOperationCompleted = AddressOf Me.OnTestePostVersendenBdzOperationCompleted
            End If
            Me.InvokeAsync("TestePostVersendenBdz", New Object(-1) {}, Me.TestePostVersendenBdzOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestePostVersendenBdzOperationCompleted(ByVal arg As Object)
            ' Only builds the typed args when at least one handler is attached.
            If (Not (Me.TestePostVersendenBdzCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TestePostVersendenBdzCompleted(Me, New TestePostVersendenBdzCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call that was started with this userState.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty string counts as not local, and no Uri is parsed.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Throws UriFormatException for a relative or malformed URL.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Typed result for SendFile handlers, built only by OnSendFileOperationCompleted from the
    ''' framework's completion data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Rethrows the call's error wrapped in TargetInvocationException, or throws
                ' InvalidOperationException if the call was cancelled, before any cast takes
                ' place.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed result for TestePostVersendenBdz handlers, with the same error-first Result guard.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TestePostVersendenBdzCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the XmlElement returned by the call.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for SendFileCompleted; sender is the proxy instance that raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SendFileCompletedEventHandler(ByVal sender As Object, ByVal e As SendFileCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for TestePostVersendenBdzCompleted; sender is the proxy instance that
    ''' raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub TestePostVersendenBdzCompletedEventHandler(ByVal sender As Object, ByVal e As TestePostVersendenBdzCompletedEventArgs)
End Namespace
