' Calls an SMS sending web service over SOAP through SoapHttpClientProtocol, offering four
' operations in both blocking and event-based asynchronous form. Each blocking method passes its
' arguments as a positional array to Invoke and casts the first returned value to XmlElement; each
' Async method lazily creates a SendOrPostCallback and hands it to InvokeAsync, and that callback
' raises a public Completed event carrying a typed event-argument object. The constructor reads
' the endpoint from application settings. The shadowed Url and UseDefaultCredentials properties
' share a flag that records whether default credentials were switched on only because the endpoint
' is a local host. Handlers must check Error or Cancelled before Result, which throws on failure.
Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WebServiceSmsVersand

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceSmsVersandSoap", [Namespace]:="http://terminal.daltarex.de/")>  _
    Public Class WebServiceSmsVersand
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Cached completion callback for SendSms, built on the first asynchronous call and reused
        ''' afterwards; the three fields below do the same for their operations.
        ''' </summary>
        Private SendSmsOperationCompleted As System.Threading.SendOrPostCallback

        Private SendSmsShedulerOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAbsenderOperationCompleted As System.Threading.SendOrPostCallback

        Private GetSmsTypOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' False only while default credentials are on because the constructor found a local
        ''' endpoint; any assignment through the UseDefaultCredentials property sets it to True.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New()
            ' Assigned through the shadowed Url setter, so that setter's credential check also
            ' runs during construction.
            Me.Url = My.MySettings.Default.IMS_WebServiceSmsVersand_WebServiceSmsVersand
            ' Example: a settings value whose host is localhost and whose port is 8080 makes
            ' IsLocalFileSystemWebService return True, so default credentials are switched on.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the line above: the shadowed UseDefaultCredentials setter has just
                ' set the flag to True, and resetting it marks the credentials as implied by the
                ' local endpoint rather than chosen by the caller.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote endpoint leaves default credentials at the base-class value and treats
                ' that as an explicit choice, so later Url changes never switch them off.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Switches default credentials off only when moving from a local-host endpoint
                ' whose credentials were implied to one that is not local; for example, localhost
                ' on port 8080 to a remote host turns them off, while localhost to localhost
                ' leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, bypassing the shadowed setter, so the
                    ' flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned after the check because the check has to read the old endpoint from
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property

        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any caller assignment, True or False, counts as explicit and stops the Url
                ' setter from overriding it later.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Raised when SendSmsAsync completes; each of the three events below pairs in the same way
        ''' with its own Async method.
        ''' </summary>
        Public Event SendSmsCompleted As SendSmsCompletedEventHandler

        Public Event SendSmsShedulerCompleted As SendSmsShedulerCompletedEventHandler

        Public Event GetAbsenderCompleted As GetAbsenderCompletedEventHandler

        Public Event GetSmsTypCompleted As GetSmsTypCompletedEventHandler

        ''' <summary>
        ''' Declares the SOAP action and the document/literal wrapped format; Invoke reads this
        ''' attribute from the method named in its first argument, so the method name and the string
        ''' passed to Invoke must stay equal.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/SendSms", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendSms(ByVal Username As String, ByVal Password As String, ByVal FromName As String, ByVal ToHandys As String, ByVal SmsMessagebody As String, ByVal SmsType As Integer, ByVal Delay As String, ByVal Test As Integer) As System.Xml.XmlElement
            ' Argument order in the array must match the parameter order of this method's
            ' signature, since Invoke serializes the values by position against it.
            Dim results() As Object = Me.Invoke("SendSms", New Object() {Username, Password, FromName, ToHandys, SmsMessagebody, SmsType, Delay, Test})
            ' Slot 0 of the deserialized response is the operation's return value; a SOAP fault
            ' surfaces as a SoapException from Invoke instead.
            Return CType(results(0),System.Xml.XmlElement)
        End Function

        Public Overloads Sub SendSmsAsync(ByVal Username As String, ByVal Password As String, ByVal FromName As String, ByVal ToHandys As String, ByVal SmsMessagebody As String, ByVal SmsType As Integer, ByVal Delay As String, ByVal Test As Integer)
            ' Passes Nothing as user state, so the Completed handler sees Nothing in e.UserState.
            Me.SendSmsAsync(Username, Password, FromName, ToHandys, SmsMessagebody, SmsType, Delay, Test, Nothing)
        End Sub

        Public Overloads Sub SendSmsAsync(ByVal Username As String, ByVal Password As String, ByVal FromName As String, ByVal ToHandys As String, ByVal SmsMessagebody As String, ByVal SmsType As Integer, ByVal Delay As String, ByVal Test As Integer, ByVal userState As Object)
            ' Creates the delegate once per proxy instance; later calls reuse the cached callback.
            If (Me.SendSmsOperationCompleted Is Nothing) Then
                Me.SendSmsOperationCompleted = AddressOf Me.OnSendSmsOperationCompleted
            End If
            ' Returns immediately; InvokeAsync later calls the cached callback with an
            ' InvokeCompletedEventArgs, through the synchronization context that was current when
            ' this method was called.
            Me.InvokeAsync("SendSms", New Object() {Username, Password, FromName, ToHandys, SmsMessagebody, SmsType, Delay, Test}, Me.SendSmsOperationCompleted, userState)
        End Sub

        Private Sub OnSendSmsOperationCompleted(ByVal arg As Object)
            ' SendSmsCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' SendSmsCompleted event; with no handler attached, the outcome, including any error,
            ' is dropped.
            If (Not (Me.SendSmsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies Results, Error, Cancelled and UserState into the typed args, so handlers
                ' get an XmlElement Result instead of a raw object array.
                RaiseEvent SendSmsCompleted(Me, New SendSmsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/SendSmsSheduler", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendSmsSheduler(ByVal Username As String, ByVal Password As String, ByVal FromName As String, ByVal ToHandys As String, ByVal SmsMessagebody As String, ByVal SmsType As Integer, ByVal Delay As String, ByVal Test As Integer, ByVal SendTime As Date) As System.Xml.XmlElement
            ' Same positional rule as SendSms, with SendTime appended as the ninth value.
            Dim results() As Object = Me.Invoke("SendSmsSheduler", New Object() {Username, Password, FromName, ToHandys, SmsMessagebody, SmsType, Delay, Test, SendTime})
            Return CType(results(0),System.Xml.XmlElement)
        End Function

        Public Overloads Sub SendSmsShedulerAsync(ByVal Username As String, ByVal Password As String, ByVal FromName As String, ByVal ToHandys As String, ByVal SmsMessagebody As String, ByVal SmsType As Integer, ByVal Delay As String, ByVal Test As Integer, ByVal SendTime As Date)
            Me.SendSmsShedulerAsync(Username, Password, FromName, ToHandys, SmsMessagebody, SmsType, Delay, Test, SendTime, Nothing)
        End Sub

        Public Overloads Sub SendSmsShedulerAsync(ByVal Username As String, ByVal Password As String, ByVal FromName As String, ByVal ToHandys As String, ByVal SmsMessagebody As String, ByVal SmsType As Integer, ByVal Delay As String, ByVal Test As Integer, ByVal SendTime As Date, ByVal userState As Object)
            If (Me.SendSmsShedulerOperationCompleted Is Nothing) Then
                Me.SendSmsShedulerOperationCompleted = AddressOf Me.OnSendSmsShedulerOperationCompleted
            End If
            Me.InvokeAsync("SendSmsSheduler", New Object() {Username, Password, FromName, ToHandys, SmsMessagebody, SmsType, Delay, Test, SendTime}, Me.SendSmsShedulerOperationCompleted, userState)
        End Sub

        Private Sub OnSendSmsShedulerOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendSmsShedulerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendSmsShedulerCompleted(Me, New SendSmsShedulerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/GetAbsender", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAbsender(ByVal Username As String, ByVal Password As String) As System.Xml.XmlElement
            Dim results() As Object = Me.Invoke("GetAbsender", New Object() {Username, Password})
            Return CType(results(0),System.Xml.XmlElement)
        End Function

        Public Overloads Sub GetAbsenderAsync(ByVal Username As String, ByVal Password As String)
            Me.GetAbsenderAsync(Username, Password, Nothing)
        End Sub

        Public Overloads Sub GetAbsenderAsync(ByVal Username As String, ByVal Password As String, ByVal userState As Object)
            If (Me.GetAbsenderOperationCompleted Is Nothing) Then
                Me.GetAbsenderOperationCompleted = AddressOf Me.OnGetAbsenderOperationCompleted
            End If
            Me.InvokeAsync("GetAbsender", New Object() {Username, Password}, Me.GetAbsenderOperationCompleted, userState)
        End Sub

        Private Sub OnGetAbsenderOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAbsenderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAbsenderCompleted(Me, New GetAbsenderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/GetSmsTyp", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSmsTyp(ByVal Username As String, ByVal Password As String) As System.Xml.XmlElement
            Dim results() As Object = Me.Invoke("GetSmsTyp", New Object() {Username, Password})
            Return CType(results(0),System.Xml.XmlElement)
        End Function

        Public Overloads Sub GetSmsTypAsync(ByVal Username As String, ByVal Password As String)
            Me.GetSmsTypAsync(Username, Password, Nothing)
        End Sub

        Public Overloads Sub GetSmsTypAsync(ByVal Username As String, ByVal Password As String, ByVal userState As Object)
            If (Me.GetSmsTypOperationCompleted Is Nothing) Then
                Me.GetSmsTypOperationCompleted = AddressOf Me.OnGetSmsTypOperationCompleted
            End If
            Me.InvokeAsync("GetSmsTyp", New Object() {Username, Password}, Me.GetSmsTypOperationCompleted, userState)
        End Sub

        Private Sub OnGetSmsTypOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSmsTypCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSmsTypCompleted(Me, New GetSmsTypCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Shadows the base method to make it callable on the proxy; it forwards the userState
        ''' unchanged, and that userState picks which started call to cancel.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before parsing, so an unset endpoint counts as not local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed string, so an invalid
            ' endpoint fails here rather than returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendSmsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw response values; as in the other event-argument classes, slot 0 carries
        ''' the reply.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws for a failed or cancelled call before the cast is attempted.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendSmsShedulerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), System.Xml.XmlElement)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAbsenderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), System.Xml.XmlElement)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSmsTypCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), System.Xml.XmlElement)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for SendSmsCompleted; sender is the proxy instance that raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SendSmsCompletedEventHandler(ByVal sender As Object, ByVal e As SendSmsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SendSmsShedulerCompletedEventHandler(ByVal sender As Object, ByVal e As SendSmsShedulerCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetAbsenderCompletedEventHandler(ByVal sender As Object, ByVal e As GetAbsenderCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for GetSmsTypCompleted, the last of the four operation delegates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetSmsTypCompletedEventHandler(ByVal sender As Object, ByVal e As GetSmsTypCompletedEventArgs)
End Namespace
