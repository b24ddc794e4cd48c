' Wraps a SOAP web service in a client proxy. Each remote operation gets a blocking method that
' calls Invoke and casts the first result, plus a pair of Async methods that call InvokeAsync and
' later raise a matching Completed event through a private relay method. The constructor reads the
' endpoint URL from application settings. The shadowed Url and UseDefaultCredentials properties
' share one flag, so default credentials are switched on only for a localhost endpoint on a high
' port and switched off again when the URL moves elsewhere. The delegate types at the end give
' each Completed event its handler signature.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServiceAdministration
    
    ''' <summary>
    ''' The binding name ties this class to the SOAP binding that the SoapDocumentMethod attributes
    ''' below belong to. DebuggerStepThrough makes step-into pass over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceAdministrationSoap", [Namespace]:="http://webservice.example/")>  _
    Public Class WebServiceAdministration
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each OperationCompleted field caches the callback that InvokeAsync runs when its
        ''' operation finishes. It stays Nothing until the first Async call of that operation
        ''' creates it, and is then reused for every later call.
        ''' </summary>
        Private GetPartnerCollectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCurrentApplicationVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DownloadCurrentApplicationVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNewSeriennummerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AutomaticInvoiceCreatorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetBankverbindungOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetBestellungenNichtBezahltOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetZahlungseingangOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPartnerDetailAdminOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PartnerAdminManagerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes True when a caller sets UseDefaultCredentials or when the constructor sees a
        ''' non-local URL. It is False only when the constructor itself turned default credentials
        ''' on for a local URL, which is the one case where the Url setter may turn them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Assigning Me.Url here goes through the shadowed setter below, then the credential choice
        ''' is made from the stored URL.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.AppBriefpost_WebServiceAdministration_WebServiceAdministration
            ' Example: a settings URL with host localhost on port 8080 takes this branch and gets
            ' default credentials. Host localhost on port 80, or any other host, takes the Else
            ' branch and leaves credentials as the base class has them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the assignment above, because the shadowed
                ' UseDefaultCredentials setter has just set the flag to True. Resetting it marks
                ' the credentials as chosen by the constructor rather than by a caller.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Only the constructor ever clears this flag, so from here it stays True for the
                ' life of the object.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property instead of overriding it. Code that holds this object as
        ''' SoapHttpClientProtocol or another base type sets the base Url directly and skips the
        ''' credential check below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears default credentials only when all three tests hold: the current URL is
                ' local, the constructor rather than a caller enabled them, and the new URL is not
                ' local. Example: moving from localhost:8080 to a remote host clears them. Moving
                ' between two localhost ports, or any change after an explicit
                ' UseDefaultCredentials assignment, leaves them alone. AndAlso short-circuits, so
                ' value is parsed as a Uri only when the first two tests pass.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This goes through MyBase so the flag stays False; the shadowed setter would
                    ' record this automatic change as a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored only after the decision above, since that decision compares
                ' the old base URL with the new value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here, True or False, marks credentials as caller-chosen, which
        ''' permanently disables the automatic clearing in the Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised from its relay method on the callback path of
        ''' InvokeAsync. With no handler attached, the result of that async call is dropped.
        ''' </summary>
        Public Event GetPartnerCollectionCompleted As GetPartnerCollectionCompletedEventHandler
        
        Public Event GetCurrentApplicationVersionCompleted As GetCurrentApplicationVersionCompletedEventHandler
        
        Public Event DownloadCurrentApplicationVersionCompleted As DownloadCurrentApplicationVersionCompletedEventHandler
        
        Public Event GetNewSeriennummerCompleted As GetNewSeriennummerCompletedEventHandler
        
        Public Event AutomaticInvoiceCreatorCompleted As AutomaticInvoiceCreatorCompletedEventHandler
        
        Public Event GetBankverbindungCompleted As GetBankverbindungCompletedEventHandler
        
        Public Event GetBestellungenNichtBezahltCompleted As GetBestellungenNichtBezahltCompletedEventHandler
        
        Public Event SetZahlungseingangCompleted As SetZahlungseingangCompletedEventHandler
        
        Public Event GetPartnerDetailAdminCompleted As GetPartnerDetailAdminCompletedEventHandler
        
        Public Event PartnerAdminManagerCompleted As PartnerAdminManagerCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style: the parameters become child elements of a request
        ''' element named after the operation in the service namespace. The first argument is sent
        ''' as the SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/GetPartnerCollection", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartnerCollection(ByVal Username As String, ByVal Password As String, ByVal Partnernummer As String) As System.Xml.XmlElement
            ' Invoke matches the array to this method's parameters by position, so the array order
            ' must follow the signature. It blocks until the response arrives and throws on a SOAP
            ' fault or a transport error.
            Dim results() As Object = Me.Invoke("GetPartnerCollection", New Object() {Username, Password, Partnernummer})
            ' Element 0 holds the operation's return value. CType throws InvalidCastException if
            ' it deserialized to another type, and passes Nothing through unchanged.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetPartnerCollectionAsync(ByVal Username As String, ByVal Password As String, ByVal Partnernummer As String)
            ' The short overload passes Nothing as userState, so the Completed event for this call
            ' reports a UserState of Nothing.
            Me.GetPartnerCollectionAsync(Username, Password, Partnernummer, Nothing)
        End Sub
        
        Public Overloads Sub GetPartnerCollectionAsync(ByVal Username As String, ByVal Password As String, ByVal Partnernummer As String, ByVal userState As Object)
            ' The delegate is built once per instance and reused, so every async call of this
            ' operation completes through the same relay method.
            If (Me.GetPartnerCollectionOperationCompleted Is Nothing) Then
                Me.GetPartnerCollectionOperationCompleted = AddressOf Me.OnGetPartnerCollectionOperationCompleted
            End If
            ' InvokeAsync returns at once while the request runs in the background. The cached
            ' callback receives an InvokeCompletedEventArgs when the request ends with a result,
            ' an error or a cancellation.
            Me.InvokeAsync("GetPartnerCollection", New Object() {Username, Password, Partnernummer}, Me.GetPartnerCollectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartnerCollectionOperationCompleted(ByVal arg As Object)
            ' GetPartnerCollectionCompletedEvent is the hidden backing field Visual Basic creates
            ' for the event. It is Nothing while no handler is attached, and then the result is
            ' discarded without error.
            If (Not (Me.GetPartnerCollectionCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands this callback an InvokeCompletedEventArgs typed as Object; the
                ' cast recovers it.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass on unchanged, and sender is this
                ' proxy.
                RaiseEvent GetPartnerCollectionCompleted(Me, New GetPartnerCollectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/GetCurrentApplicationVersion", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentApplicationVersion() As System.Xml.XmlElement
            ' New Object(-1) {} is an empty array, so the request carries only the wrapper element
            ' and no parameters.
            Dim results() As Object = Me.Invoke("GetCurrentApplicationVersion", New Object(-1) {})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetCurrentApplicationVersionAsync()
            Me.GetCurrentApplicationVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetCurrentApplicationVersionAsync(ByVal userState As Object)
            If (Me.GetCurrentApplicationVersionOperationCompleted Is Nothing) Then
                Me.GetCurrentApplicationVersionOperationCompleted = AddressOf Me.OnGetCurrentApplicationVersionOperationCompleted
            End If
            ' With no arguments to send, only userState tells one pending call of this operation
            ' from another.
            Me.InvokeAsync("GetCurrentApplicationVersion", New Object(-1) {}, Me.GetCurrentApplicationVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCurrentApplicationVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCurrentApplicationVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCurrentApplicationVersionCompleted(Me, New GetCurrentApplicationVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' DataType base64Binary on the return tells the serializer that the bytes travel as base64
        ''' text in the response and are decoded back to a byte array before Invoke returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/DownloadCurrentApplicationVersion", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownloadCurrentApplicationVersion(ByVal Username As String, ByVal Password As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("DownloadCurrentApplicationVersion", New Object() {Username, Password})
            ' The whole decoded payload arrives as one in-memory array, so its size is the size of
            ' the full download.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub DownloadCurrentApplicationVersionAsync(ByVal Username As String, ByVal Password As String)
            Me.DownloadCurrentApplicationVersionAsync(Username, Password, Nothing)
        End Sub
        
        Public Overloads Sub DownloadCurrentApplicationVersionAsync(ByVal Username As String, ByVal Password As String, ByVal userState As Object)
            If (Me.DownloadCurrentApplicationVersionOperationCompleted Is Nothing) Then
                Me.DownloadCurrentApplicationVersionOperationCompleted = AddressOf Me.OnDownloadCurrentApplicationVersionOperationCompleted
            End If
            ' Username then Password, in the same order as the blocking method's parameters.
            Me.InvokeAsync("DownloadCurrentApplicationVersion", New Object() {Username, Password}, Me.DownloadCurrentApplicationVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnDownloadCurrentApplicationVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.DownloadCurrentApplicationVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DownloadCurrentApplicationVersionCompleted(Me, New DownloadCurrentApplicationVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/GetNewSeriennummer", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNewSeriennummer(ByVal Kdnr As String) As System.Xml.XmlElement
            ' No check is made on Kdnr here; whatever the caller passes is serialized as the
            ' single parameter.
            Dim results() As Object = Me.Invoke("GetNewSeriennummer", New Object() {Kdnr})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetNewSeriennummerAsync(ByVal Kdnr As String)
            Me.GetNewSeriennummerAsync(Kdnr, Nothing)
        End Sub
        
        Public Overloads Sub GetNewSeriennummerAsync(ByVal Kdnr As String, ByVal userState As Object)
            If (Me.GetNewSeriennummerOperationCompleted Is Nothing) Then
                Me.GetNewSeriennummerOperationCompleted = AddressOf Me.OnGetNewSeriennummerOperationCompleted
            End If
            Me.InvokeAsync("GetNewSeriennummer", New Object() {Kdnr}, Me.GetNewSeriennummerOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNewSeriennummerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNewSeriennummerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNewSeriennummerCompleted(Me, New GetNewSeriennummerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/AutomaticInvoiceCreator", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AutomaticInvoiceCreator() As System.Xml.XmlElement
            ' This operation, like GetCurrentApplicationVersion and GetNewSeriennummer, sends no
            ' Username or Password, unlike most operations in this class.
            Dim results() As Object = Me.Invoke("AutomaticInvoiceCreator", New Object(-1) {})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub AutomaticInvoiceCreatorAsync()
            Me.AutomaticInvoiceCreatorAsync(Nothing)
        End Sub
        
        Public Overloads Sub AutomaticInvoiceCreatorAsync(ByVal userState As Object)
            If (Me.AutomaticInvoiceCreatorOperationCompleted Is Nothing) Then
                Me.AutomaticInvoiceCreatorOperationCompleted = AddressOf Me.OnAutomaticInvoiceCreatorOperationCompleted
            End If
            Me.InvokeAsync("AutomaticInvoiceCreator", New Object(-1) {}, Me.AutomaticInvoiceCreatorOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The handler test runs at completion, not when the call starts, so a handler attached
        ''' while the request is pending still receives the result.
        ''' </summary>
        Private Sub OnAutomaticInvoiceCreatorOperationCompleted(ByVal arg As Object)
            If (Not (Me.AutomaticInvoiceCreatorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AutomaticInvoiceCreatorCompleted(Me, New AutomaticInvoiceCreatorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/GetBankverbindung", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBankverbindung(ByVal Username As String, ByVal Password As String) As System.Xml.XmlElement
            ' Username and Password travel as plain string parameters in the SOAP body, separate
            ' from the transport credentials governed by UseDefaultCredentials.
            Dim results() As Object = Me.Invoke("GetBankverbindung", New Object() {Username, Password})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetBankverbindungAsync(ByVal Username As String, ByVal Password As String)
            Me.GetBankverbindungAsync(Username, Password, Nothing)
        End Sub
        
        Public Overloads Sub GetBankverbindungAsync(ByVal Username As String, ByVal Password As String, ByVal userState As Object)
            If (Me.GetBankverbindungOperationCompleted Is Nothing) Then
                Me.GetBankverbindungOperationCompleted = AddressOf Me.OnGetBankverbindungOperationCompleted
            End If
            Me.InvokeAsync("GetBankverbindung", New Object() {Username, Password}, Me.GetBankverbindungOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetBankverbindungOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetBankverbindungCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetBankverbindungCompleted(Me, New GetBankverbindungCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/GetBestellungenNichtBezahlt", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBestellungenNichtBezahlt(ByVal Username As String, ByVal Password As String) As System.Xml.XmlElement
            Dim results() As Object = Me.Invoke("GetBestellungenNichtBezahlt", New Object() {Username, Password})
            ' The response comes back as a raw XmlElement, and reading its content is left to the
            ' caller, as for every XmlElement-returning operation here.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetBestellungenNichtBezahltAsync(ByVal Username As String, ByVal Password As String)
            Me.GetBestellungenNichtBezahltAsync(Username, Password, Nothing)
        End Sub
        
        Public Overloads Sub GetBestellungenNichtBezahltAsync(ByVal Username As String, ByVal Password As String, ByVal userState As Object)
            If (Me.GetBestellungenNichtBezahltOperationCompleted Is Nothing) Then
                Me.GetBestellungenNichtBezahltOperationCompleted = AddressOf Me.OnGetBestellungenNichtBezahltOperationCompleted
            End If
            Me.InvokeAsync("GetBestellungenNichtBezahlt", New Object() {Username, Password}, Me.GetBestellungenNichtBezahltOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetBestellungenNichtBezahltOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetBestellungenNichtBezahltCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetBestellungenNichtBezahltCompleted(Me, New GetBestellungenNichtBezahltCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/SetZahlungseingang", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetZahlungseingang(ByVal Username As String, ByVal Password As String, ByVal aBankId As Long, ByVal aKontoauszugsnr As Integer, ByVal aSchriftId As String, ByVal aPartnerId As Long, ByVal aZahlungsbetrag As Double, ByVal aZahlungsdatum As String) As System.Xml.XmlElement
            ' Eight values in fixed order. The Long, Integer and Double arguments are boxed here
            ' and serialized as their XML schema types, while aZahlungsdatum is sent as the
            ' caller's string with no date conversion in this method.
            Dim results() As Object = Me.Invoke("SetZahlungseingang", New Object() {Username, Password, aBankId, aKontoauszugsnr, aSchriftId, aPartnerId, aZahlungsbetrag, aZahlungsdatum})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub SetZahlungseingangAsync(ByVal Username As String, ByVal Password As String, ByVal aBankId As Long, ByVal aKontoauszugsnr As Integer, ByVal aSchriftId As String, ByVal aPartnerId As Long, ByVal aZahlungsbetrag As Double, ByVal aZahlungsdatum As String)
            Me.SetZahlungseingangAsync(Username, Password, aBankId, aKontoauszugsnr, aSchriftId, aPartnerId, aZahlungsbetrag, aZahlungsdatum, Nothing)
        End Sub
        
        Public Overloads Sub SetZahlungseingangAsync(ByVal Username As String, ByVal Password As String, ByVal aBankId As Long, ByVal aKontoauszugsnr As Integer, ByVal aSchriftId As String, ByVal aPartnerId As Long, ByVal aZahlungsbetrag As Double, ByVal aZahlungsdatum As String, ByVal userState As Object)
            If (Me.SetZahlungseingangOperationCompleted Is Nothing) Then
                Me.SetZahlungseingangOperationCompleted = AddressOf Me.OnSetZahlungseingangOperationCompleted
            End If
            ' Value-type arguments are boxed into the array when the call is made, so later
            ' changes to the caller's variables do not alter the pending request.
            Me.InvokeAsync("SetZahlungseingang", New Object() {Username, Password, aBankId, aKontoauszugsnr, aSchriftId, aPartnerId, aZahlungsbetrag, aZahlungsdatum}, Me.SetZahlungseingangOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetZahlungseingangOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetZahlungseingangCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetZahlungseingangCompleted(Me, New SetZahlungseingangCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/GetPartnerDetailAdmin", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartnerDetailAdmin(ByVal Username As String, ByVal Password As String, ByVal Partnernummer As String) As System.Xml.XmlElement
            ' The argument shape matches GetPartnerCollection; the two calls differ only in the
            ' operation name and action sent to the service.
            Dim results() As Object = Me.Invoke("GetPartnerDetailAdmin", New Object() {Username, Password, Partnernummer})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetPartnerDetailAdminAsync(ByVal Username As String, ByVal Password As String, ByVal Partnernummer As String)
            Me.GetPartnerDetailAdminAsync(Username, Password, Partnernummer, Nothing)
        End Sub
        
        Public Overloads Sub GetPartnerDetailAdminAsync(ByVal Username As String, ByVal Password As String, ByVal Partnernummer As String, ByVal userState As Object)
            If (Me.GetPartnerDetailAdminOperationCompleted Is Nothing) Then
                Me.GetPartnerDetailAdminOperationCompleted = AddressOf Me.OnGetPartnerDetailAdminOperationCompleted
            End If
            Me.InvokeAsync("GetPartnerDetailAdmin", New Object() {Username, Password, Partnernummer}, Me.GetPartnerDetailAdminOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPartnerDetailAdminOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartnerDetailAdminCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPartnerDetailAdminCompleted(Me, New GetPartnerDetailAdminCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.example/PartnerAdminManager", RequestNamespace:="http://webservice.example/", ResponseNamespace:="http://webservice.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartnerAdminManager(ByVal Username As String, ByVal Password As String, ByVal XmlAdresse As System.Xml.XmlElement, ByVal CreateOrUpdate As Integer, ByVal Partnernummer As String) As System.Xml.XmlElement
            ' XmlAdresse is embedded in the request as an XML fragment rather than as escaped
            ' text. CreateOrUpdate is sent as a plain integer whose meaning is decided by the
            ' service.
            Dim results() As Object = Me.Invoke("PartnerAdminManager", New Object() {Username, Password, XmlAdresse, CreateOrUpdate, Partnernummer})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub PartnerAdminManagerAsync(ByVal Username As String, ByVal Password As String, ByVal XmlAdresse As System.Xml.XmlElement, ByVal CreateOrUpdate As Integer, ByVal Partnernummer As String)
            Me.PartnerAdminManagerAsync(Username, Password, XmlAdresse, CreateOrUpdate, Partnernummer, Nothing)
        End Sub
        
        Public Overloads Sub PartnerAdminManagerAsync(ByVal Username As String, ByVal Password As String, ByVal XmlAdresse As System.Xml.XmlElement, ByVal CreateOrUpdate As Integer, ByVal Partnernummer As String, ByVal userState As Object)
            If (Me.PartnerAdminManagerOperationCompleted Is Nothing) Then
                Me.PartnerAdminManagerOperationCompleted = AddressOf Me.OnPartnerAdminManagerOperationCompleted
            End If
            Me.InvokeAsync("PartnerAdminManager", New Object() {Username, Password, XmlAdresse, CreateOrUpdate, Partnernummer}, Me.PartnerAdminManagerOperationCompleted, userState)
        End Sub
        
        Private Sub OnPartnerAdminManagerOperationCompleted(ByVal arg As Object)
            If (Not (Me.PartnerAdminManagerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PartnerAdminManagerCompleted(Me, New PartnerAdminManagerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base CancelAsync is Protected, and this public Shadows method exposes it to callers.
        ''' It cancels the pending call started with the same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the URL parses with host localhost, compared without regard to
        ''' case, and a port of 1024 or above. Nothing returns False before any parsing. A string
        ''' that is not an absolute URI makes the Uri constructor throw UriFormatException, which
        ''' reaches the caller, including the Url setter and the constructor.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When the URL gives no port, Uri.Port is the scheme default, so a localhost http URL
            ' without a port means 80 and fails. Example: port 1023 fails and 1024 passes.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Each delegate receives the proxy as sender and its operation's own event args. In this class
    ''' the relay methods above are the only places these events are raised.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetPartnerCollectionCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartnerCollectionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetCurrentApplicationVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetCurrentApplicationVersionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub DownloadCurrentApplicationVersionCompletedEventHandler(ByVal sender As Object, ByVal e As DownloadCurrentApplicationVersionCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetNewSeriennummerCompletedEventHandler(ByVal sender As Object, ByVal e As GetNewSeriennummerCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub AutomaticInvoiceCreatorCompletedEventHandler(ByVal sender As Object, ByVal e As AutomaticInvoiceCreatorCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetBankverbindungCompletedEventHandler(ByVal sender As Object, ByVal e As GetBankverbindungCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetBestellungenNichtBezahltCompletedEventHandler(ByVal sender As Object, ByVal e As GetBestellungenNichtBezahltCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub SetZahlungseingangCompletedEventHandler(ByVal sender As Object, ByVal e As SetZahlungseingangCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetPartnerDetailAdminCompletedEventHandler(ByVal sender As Object, ByVal e As GetPartnerDetailAdminCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub PartnerAdminManagerCompletedEventHandler(ByVal sender As Object, ByVal e As PartnerAdminManagerCompletedEventArgs)
End Namespace
