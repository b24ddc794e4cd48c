' Sends a file as a fax through a SOAP web service, using SoapHttpClientProtocol with a single
' operation offered in blocking and event-based asynchronous form. The blocking SendFile passes
' its seven arguments positionally to Invoke and casts the first returned value to XmlElement.
' SendFileAsync instead hands a lazily created callback to InvokeAsync, and that callback raises
' SendFileCompleted with a typed event-argument object. The constructor takes the endpoint from
' application settings. The shadowed Url and UseDefaultCredentials properties share a flag, so
' default credentials that were switched on only for a local-host endpoint are switched off when
' the address moves to a non-local host.
Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WebserviceFaxVersand

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceFaxversandSoap", [Namespace]:="http://terminal.daltarex.de/")>  _
    Public Class WebServiceFaxversand
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Private SendFileOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' False only while default credentials are implied by a local endpoint found in the
        ''' constructor.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New()
            Me.Url = My.MySettings.Default.TerminalOffice_WebserviceFaxVersand_WebServiceFaxversand
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Resets the flag that the UseDefaultCredentials setter on the line above has just
                ' set to True.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' From a local-host endpoint with implied credentials to a non-local one,
                ' credentials are switched off through MyBase, so the flag stays False.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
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
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        Public Event SendFileCompleted As SendFileCompletedEventHandler

        ''' <summary>
        ''' The buffer parameter is marked base64Binary, so the file bytes travel as base64 text
        ''' inside the XML request; Test is a String here, unlike the Integer flag of the SMS proxy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/SendFile", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendFile(ByVal Username As String, ByVal Password As String, ByVal OrderFolder As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal buffer() As Byte, ByVal filename As String, ByVal Faxnummer As String, ByVal Test As String) As System.Xml.XmlElement
            ' The byte array sits in the fourth slot, matching the parameter order that Invoke
            ' serializes against.
            Dim results() As Object = Me.Invoke("SendFile", New Object() {Username, Password, OrderFolder, buffer, filename, Faxnummer, Test})
            Return CType(results(0),System.Xml.XmlElement)
        End Function

        Public Overloads Sub SendFileAsync(ByVal Username As String, ByVal Password As String, ByVal OrderFolder As String, ByVal buffer() As Byte, ByVal filename As String, ByVal Faxnummer As String, ByVal Test As String)
            ' Passes Nothing as user state, so the handler sees Nothing in e.UserState.
            Me.SendFileAsync(Username, Password, OrderFolder, buffer, filename, Faxnummer, Test, Nothing)
        End Sub

        Public Overloads Sub SendFileAsync(ByVal Username As String, ByVal Password As String, ByVal OrderFolder As String, ByVal buffer() As Byte, ByVal filename As String, ByVal Faxnummer As String, ByVal Test As String, ByVal userState As Object)
            If (Me.SendFileOperationCompleted Is Nothing) Then
                Me.SendFileOperationCompleted = AddressOf Me.OnSendFileOperationCompleted
            End If
            ' Returns at once; the outcome arrives only through SendFileCompleted, and it is
            ' dropped if no handler is attached.
            Me.InvokeAsync("SendFile", New Object() {Username, Password, OrderFolder, buffer, filename, Faxnummer, Test}, Me.SendFileOperationCompleted, userState)
        End Sub

        Private Sub OnSendFileOperationCompleted(ByVal arg As Object)
            ' SendFileCompletedEvent is Visual Basic's hidden backing field for the event, Nothing
            ' while no handler is attached.
            If (Not (Me.SendFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendFileCompleted(Me, New SendFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Public wrapper over the base method, letting callers cancel the SendFileAsync call
            ' they started with the given userState.
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: host localhost on port 8080 counts as local; port 80, or any other host
            ' name, does not.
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
    Public Class SendFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws for a failed or cancelled call, so handlers should check e.Error and
                ' e.Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for SendFileCompleted; sender is the proxy that raised it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SendFileCompletedEventHandler(ByVal sender As Object, ByVal e As SendFileCompletedEventArgs)
End Namespace
