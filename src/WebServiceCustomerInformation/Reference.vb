Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServiceCustomerInformation
    
    ''' <summary>
    ''' Client proxy for a SOAP web service with nine operations. Each operation comes as a blocking
    ''' call that returns the decoded response, and as an Async pair that returns at once and
    ''' reports through a matching Completed event. SoapHttpClientProtocol does the HTTP transport
    ''' and the XML serialization, so each method here only names its operation and packs its
    ''' arguments in order. DebuggerStepThrough makes the debugger step over these members, so set
    ''' breakpoints in the calling code instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServiceCustomerInformationSoap", [Namespace]:="http://terminal.daltarex.de/")>  _
    Public Class WebServiceCustomerInformation
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One callback field per operation, nine in all, each pointing at its private
        ''' On...OperationCompleted method. Each stays Nothing until the matching Async method first
        ''' runs, so an instance that only makes blocking calls never fills them.
        ''' </summary>
        Private CustomerLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CustomerAdressUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetParameterSendenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomerAuftragshistorieOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomerBudgetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateInvoiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInvoicePdfOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInvoiceVerzugOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSchriftverkehrOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Decides whether a Url change may reset UseDefaultCredentials. The constructor sets it in
        ''' both branches. After that, only the UseDefaultCredentials setter changes it, and only to
        ''' True, so once set it stays set for the life of the instance.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings. For a local endpoint, default Windows
        ''' credentials are switched on but not marked explicit, so a later Url change to a remote
        ''' host switches them off again. For any other endpoint the flag is marked explicit, so
        ''' later Url changes never alter the credentials.
        ''' </summary>
        Public Sub New()
            ' The base constructor must run before Url is assigned, because the Url setter below
            ' reads MyBase.Url and MyBase.UseDefaultCredentials.
            MyBase.New
            ' Assigning through Me.Url rather than MyBase.Url runs the shadowing setter below. The
            ' address is read from My.MySettings, so it can be changed in the application's
            ' configuration without rebuilding.
            Me.Url = My.MySettings.Default.AppBriefpost_WebServiceCustomerInformation_WebServiceCustomerInformation
            ' This calls IsLocalFileSystemWebService with the configured address on every
            ' construction, so a malformed setting makes the constructor throw here. Local means
            ' localhost with an explicit port of 1024 or more, so localhost on the default port 80
            ' takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Going through Me.UseDefaultCredentials sets the explicit flag to True as a side
                ' effect. The next line must therefore come after it to clear the flag; swapping
                ' the two lines would leave the flag True, and later Url changes could never drop
                ' the credentials.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base property only for references typed as this class. Code that sets
        ''' Url through a SoapHttpClientProtocol reference reaches the base setter directly and
        ''' skips the credential logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The check reads MyBase.Url before the assignment below, so it compares the old
                ' address with the new one. Default credentials are dropped only when moving from
                ' a local address to a non-local one, and only if no caller has set
                ' UseDefaultCredentials.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property, not Me.UseDefaultCredentials, because the
                    ' shadowing setter would mark the flag explicit. Example: built for localhost
                    ' on port 8080, then Url set to a remote host. The old address is local, the
                    ' flag is False and the new address is not local, so credentials go off.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like Url this is Shadows, so setting UseDefaultCredentials through a base-typed
        ''' reference leaves the explicit flag untouched.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Marks the value as chosen by the caller, so a later Url change keeps it
                ' unchanged.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Visual Basic backs each event with a hidden field named after it plus Event, such as
        ''' CustomerLoginCompletedEvent. The completion methods test that field to see whether any
        ''' handler is attached. These events are raised only from those methods, never by the
        ''' blocking calls.
        ''' </summary>
        Public Event CustomerLoginCompleted As CustomerLoginCompletedEventHandler
        
        Public Event CustomerAdressUpdateCompleted As CustomerAdressUpdateCompletedEventHandler
        
        Public Event GetParameterSendenCompleted As GetParameterSendenCompletedEventHandler
        
        Public Event GetCustomerAuftragshistorieCompleted As GetCustomerAuftragshistorieCompletedEventHandler
        
        Public Event GetCustomerBudgetCompleted As GetCustomerBudgetCompletedEventHandler
        
        Public Event CreateInvoiceCompleted As CreateInvoiceCompletedEventHandler
        
        Public Event GetInvoicePdfCompleted As GetInvoicePdfCompletedEventHandler
        
        Public Event GetInvoiceVerzugCompleted As GetInvoiceVerzugCompletedEventHandler
        
        Public Event GetSchriftverkehrCompleted As GetSchriftverkehrCompletedEventHandler
        
        ''' <summary>
        ''' The document/literal wrapped binding writes the arguments as child elements of a wrapper
        ''' element named after the operation, using the parameter names as element names. The first
        ''' attribute argument goes out as the SOAPAction header. Renaming a parameter or the method
        ''' therefore changes the message the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/CustomerLogin", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomerLogin(ByVal Username As String, ByVal Password As String) As System.Xml.XmlElement
            ' The operation name must match the name of this method exactly. The arguments are
            ' sent by position in signature order, so reordering this array sends the values under
            ' the wrong elements. A SOAP fault from the server surfaces here as a SoapException.
            Dim results() As Object = Me.Invoke("CustomerLogin", New Object() {Username, Password})
            ' The wrapped response has a single return value at index 0. An empty response yields
            ' Nothing, and any other node type fails the cast.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the completion event reports UserState as Nothing, and
        ''' handlers cannot tell apart two pending calls started through this overload.
        ''' </summary>
        Public Overloads Sub CustomerLoginAsync(ByVal Username As String, ByVal Password As String)
            Me.CustomerLoginAsync(Username, Password, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState identifies this call for CancelAsync and is handed back in the completion
        ''' event. Use a distinct value for each call that is pending at the same time.
        ''' </summary>
        Public Overloads Sub CustomerLoginAsync(ByVal Username As String, ByVal Password As String, ByVal userState As Object)
            ' The callback delegate is created on first use and reused for every later call on
            ' this instance.
            If (Me.CustomerLoginOperationCompleted Is Nothing) Then
                Me.CustomerLoginOperationCompleted = AddressOf Me.OnCustomerLoginOperationCompleted
            End If
            ' Returns at once. The outcome, including faults and network errors, comes back only
            ' through CustomerLoginCompleted and is never thrown here. The event runs on the
            ' synchronization context captured when the call started, which is the UI thread when
            ' the call starts from a Windows Forms thread.
            Me.InvokeAsync("CustomerLogin", New Object() {Username, Password}, Me.CustomerLoginOperationCompleted, userState)
        End Sub
        
        Private Sub OnCustomerLoginOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion is dropped, including any error or
            ' cancellation. Attach the handler before starting the call.
            If (Not (Me.CustomerLoginCompletedEvent) Is Nothing) Then
                ' Every asynchronous completion delivers InvokeCompletedEventArgs, so this cast
                ' does not fail for calls started through InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results may be Nothing after an error or cancellation. The event args only store
                ' it; their Result property reads it after checking Error and Cancelled.
                RaiseEvent CustomerLoginCompleted(Me, New CustomerLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/CustomerAdressUpdate", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CustomerAdressUpdate(ByVal Username As String, ByVal Password As String, ByVal XmlAdresse As System.Xml.XmlElement) As System.Xml.XmlElement
            ' The address is sent as a whole XML element, alongside the credentials, on every
            ' call. The order must match the signature: Username, Password, XmlAdresse.
            Dim results() As Object = Me.Invoke("CustomerAdressUpdate", New Object() {Username, Password, XmlAdresse})
            ' The response is handed back as raw XML, and reading its contents is left to the
            ' caller.
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        ''' <summary>
        ''' Same as the three-argument overload plus a Nothing userState, with the same limits on
        ''' telling concurrent calls apart.
        ''' </summary>
        Public Overloads Sub CustomerAdressUpdateAsync(ByVal Username As String, ByVal Password As String, ByVal XmlAdresse As System.Xml.XmlElement)
            Me.CustomerAdressUpdateAsync(Username, Password, XmlAdresse, Nothing)
        End Sub
        
        Public Overloads Sub CustomerAdressUpdateAsync(ByVal Username As String, ByVal Password As String, ByVal XmlAdresse As System.Xml.XmlElement, ByVal userState As Object)
            If (Me.CustomerAdressUpdateOperationCompleted Is Nothing) Then
                Me.CustomerAdressUpdateOperationCompleted = AddressOf Me.OnCustomerAdressUpdateOperationCompleted
            End If
            ' InvokeAsync finds the wire format by looking up the method named
            ' "CustomerAdressUpdate" on this class. The asynchronous path therefore depends on the
            ' synchronous method's attribute and parameter names, and the array here must list the
            ' values in that method's order.
            Me.InvokeAsync("CustomerAdressUpdate", New Object() {Username, Password, XmlAdresse}, Me.CustomerAdressUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnCustomerAdressUpdateOperationCompleted(ByVal arg As Object)
            ' As for every operation in this class, the outcome of an unobserved call is lost here
            ' when no handler is attached.
            If (Not (Me.CustomerAdressUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CustomerAdressUpdateCompleted(Me, New CustomerAdressUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' KeyParam is an enum, and XmlSerializer writes enums by member name.
        ''' SendenParameter.Kuvert therefore travels as the text Kuvert, not as the number 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/GetParameterSenden", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetParameterSenden(ByVal Username As String, ByVal Password As String, ByVal KeyParam As SendenParameter) As System.Xml.XmlElement
            ' KeyParam is serialized as a SendenParameter element in third position.
            Dim results() As Object = Me.Invoke("GetParameterSenden", New Object() {Username, Password, KeyParam})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetParameterSendenAsync(ByVal Username As String, ByVal Password As String, ByVal KeyParam As SendenParameter)
            Me.GetParameterSendenAsync(Username, Password, KeyParam, Nothing)
        End Sub
        
        Public Overloads Sub GetParameterSendenAsync(ByVal Username As String, ByVal Password As String, ByVal KeyParam As SendenParameter, ByVal userState As Object)
            If (Me.GetParameterSendenOperationCompleted Is Nothing) Then
                Me.GetParameterSendenOperationCompleted = AddressOf Me.OnGetParameterSendenOperationCompleted
            End If
            ' Same three values in the same order as GetParameterSenden, because the asynchronous
            ' call reuses that method's serialization metadata.
            Me.InvokeAsync("GetParameterSenden", New Object() {Username, Password, KeyParam}, Me.GetParameterSendenOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetParameterSendenOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetParameterSendenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetParameterSendenCompleted(Me, New GetParameterSendenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Date values are serialized as xs:dateTime, so the time part goes too. A Date holding
        ''' only a day is sent as midnight of that day.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/GetCustomerAuftragshistorie", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomerAuftragshistorie(ByVal aUsername As String, ByVal aPassword As String, ByVal VonDatum As Date, ByVal BisDatum As Date) As System.Xml.XmlElement
            ' VonDatum and BisDatum travel as typed dates. Their order must stay from-date then
            ' to-date.
            Dim results() As Object = Me.Invoke("GetCustomerAuftragshistorie", New Object() {aUsername, aPassword, VonDatum, BisDatum})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetCustomerAuftragshistorieAsync(ByVal aUsername As String, ByVal aPassword As String, ByVal VonDatum As Date, ByVal BisDatum As Date)
            Me.GetCustomerAuftragshistorieAsync(aUsername, aPassword, VonDatum, BisDatum, Nothing)
        End Sub
        
        Public Overloads Sub GetCustomerAuftragshistorieAsync(ByVal aUsername As String, ByVal aPassword As String, ByVal VonDatum As Date, ByVal BisDatum As Date, ByVal userState As Object)
            If (Me.GetCustomerAuftragshistorieOperationCompleted Is Nothing) Then
                Me.GetCustomerAuftragshistorieOperationCompleted = AddressOf Me.OnGetCustomerAuftragshistorieOperationCompleted
            End If
            ' The dates are passed through unchanged. Checking that VonDatum is not after BisDatum
            ' is left to the caller.
            Me.InvokeAsync("GetCustomerAuftragshistorie", New Object() {aUsername, aPassword, VonDatum, BisDatum}, Me.GetCustomerAuftragshistorieOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomerAuftragshistorieOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCustomerAuftragshistorieCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustomerAuftragshistorieCompleted(Me, New GetCustomerAuftragshistorieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation and GetCustomerAuftragshistorie name the credentials aUsername and
        ''' aPassword. Because parameter names become element names, these differ on the wire from
        ''' the Username and Password elements of the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/GetCustomerBudget", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomerBudget(ByVal aUsername As String, ByVal aPassword As String) As System.Xml.XmlElement
            Dim results() As Object = Me.Invoke("GetCustomerBudget", New Object() {aUsername, aPassword})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetCustomerBudgetAsync(ByVal aUsername As String, ByVal aPassword As String)
            Me.GetCustomerBudgetAsync(aUsername, aPassword, Nothing)
        End Sub
        
        Public Overloads Sub GetCustomerBudgetAsync(ByVal aUsername As String, ByVal aPassword As String, ByVal userState As Object)
            If (Me.GetCustomerBudgetOperationCompleted Is Nothing) Then
                Me.GetCustomerBudgetOperationCompleted = AddressOf Me.OnGetCustomerBudgetOperationCompleted
            End If
            Me.InvokeAsync("GetCustomerBudget", New Object() {aUsername, aPassword}, Me.GetCustomerBudgetOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomerBudgetOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCustomerBudgetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustomerBudgetCompleted(Me, New GetCustomerBudgetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' aXmlBudget is a String, so any XML put into it is sent as escaped text inside one
        ''' element, not as child nodes the way the XmlElement in CustomerAdressUpdate is.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/CreateInvoice", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateInvoice(ByVal Username As String, ByVal Password As String, ByVal aXmlBudget As String) As System.Xml.XmlElement
            Dim results() As Object = Me.Invoke("CreateInvoice", New Object() {Username, Password, aXmlBudget})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub CreateInvoiceAsync(ByVal Username As String, ByVal Password As String, ByVal aXmlBudget As String)
            Me.CreateInvoiceAsync(Username, Password, aXmlBudget, Nothing)
        End Sub
        
        Public Overloads Sub CreateInvoiceAsync(ByVal Username As String, ByVal Password As String, ByVal aXmlBudget As String, ByVal userState As Object)
            If (Me.CreateInvoiceOperationCompleted Is Nothing) Then
                Me.CreateInvoiceOperationCompleted = AddressOf Me.OnCreateInvoiceOperationCompleted
            End If
            Me.InvokeAsync("CreateInvoice", New Object() {Username, Password, aXmlBudget}, Me.CreateInvoiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateInvoiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateInvoiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateInvoiceCompleted(Me, New CreateInvoiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return value is declared base64Binary, so the response text is decoded into a byte
        ''' array. The whole array is held in memory at once.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/GetInvoicePdf", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInvoicePdf(ByVal Username As String, ByVal Password As String, ByVal SchriftGuid As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            Dim results() As Object = Me.Invoke("GetInvoicePdf", New Object() {Username, Password, SchriftGuid})
            ' The serializer has already decoded the base64 text, so the cast only takes the
            ' finished array.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetInvoicePdfAsync(ByVal Username As String, ByVal Password As String, ByVal SchriftGuid As String)
            Me.GetInvoicePdfAsync(Username, Password, SchriftGuid, Nothing)
        End Sub
        
        ''' <summary>
        ''' SchriftGuid is sent as plain text; its format is not checked or parsed on this side.
        ''' </summary>
        Public Overloads Sub GetInvoicePdfAsync(ByVal Username As String, ByVal Password As String, ByVal SchriftGuid As String, ByVal userState As Object)
            If (Me.GetInvoicePdfOperationCompleted Is Nothing) Then
                Me.GetInvoicePdfOperationCompleted = AddressOf Me.OnGetInvoicePdfOperationCompleted
            End If
            Me.InvokeAsync("GetInvoicePdf", New Object() {Username, Password, SchriftGuid}, Me.GetInvoicePdfOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInvoicePdfOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInvoicePdfCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInvoicePdfCompleted(Me, New GetInvoicePdfCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation here typed XmlNode rather than XmlElement. The cast below accepts any
        ''' node type, so callers must not assume the result is an element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/GetInvoiceVerzug", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInvoiceVerzug(ByVal Username As String, ByVal Password As String) As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("GetInvoiceVerzug", New Object() {Username, Password})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub GetInvoiceVerzugAsync(ByVal Username As String, ByVal Password As String)
            Me.GetInvoiceVerzugAsync(Username, Password, Nothing)
        End Sub
        
        Public Overloads Sub GetInvoiceVerzugAsync(ByVal Username As String, ByVal Password As String, ByVal userState As Object)
            If (Me.GetInvoiceVerzugOperationCompleted Is Nothing) Then
                Me.GetInvoiceVerzugOperationCompleted = AddressOf Me.OnGetInvoiceVerzugOperationCompleted
            End If
            Me.InvokeAsync("GetInvoiceVerzug", New Object() {Username, Password}, Me.GetInvoiceVerzugOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInvoiceVerzugOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInvoiceVerzugCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInvoiceVerzugCompleted(Me, New GetInvoiceVerzugCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike GetCustomerAuftragshistorie, VonDatum and BisDatum here are Strings, so they are
        ''' sent exactly as the caller formats them. Schrifttyp is sent as an xs:int.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://terminal.daltarex.de/GetSchriftverkehr", RequestNamespace:="http://terminal.daltarex.de/", ResponseNamespace:="http://terminal.daltarex.de/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSchriftverkehr(ByVal Username As String, ByVal Password As String, ByVal Schrifttyp As Integer, ByVal VonDatum As String, ByVal BisDatum As String) As System.Xml.XmlElement
            ' The order must stay Username, Password, Schrifttyp, VonDatum, BisDatum, because
            ' arguments are matched to elements by position.
            Dim results() As Object = Me.Invoke("GetSchriftverkehr", New Object() {Username, Password, Schrifttyp, VonDatum, BisDatum})
            Return CType(results(0),System.Xml.XmlElement)
        End Function
        
        Public Overloads Sub GetSchriftverkehrAsync(ByVal Username As String, ByVal Password As String, ByVal Schrifttyp As Integer, ByVal VonDatum As String, ByVal BisDatum As String)
            Me.GetSchriftverkehrAsync(Username, Password, Schrifttyp, VonDatum, BisDatum, Nothing)
        End Sub
        
        Public Overloads Sub GetSchriftverkehrAsync(ByVal Username As String, ByVal Password As String, ByVal Schrifttyp As Integer, ByVal VonDatum As String, ByVal BisDatum As String, ByVal userState As Object)
            If (Me.GetSchriftverkehrOperationCompleted Is Nothing) Then
                Me.GetSchriftverkehrOperationCompleted = AddressOf Me.OnGetSchriftverkehrOperationCompleted
            End If
            ' Same five values in the same order as GetSchriftverkehr, plus the userState that
            ' comes back in GetSchriftverkehrCompleted.
            Me.InvokeAsync("GetSchriftverkehr", New Object() {Username, Password, Schrifttyp, VonDatum, BisDatum}, Me.GetSchriftverkehrOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSchriftverkehrOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSchriftverkehrCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSchriftverkehrCompleted(Me, New GetSchriftverkehrCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call that was started with this same userState. Its completion event
        ''' still fires, with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides the credential behavior in the constructor and the Url setter. Nothing counts as
        ''' not local. Any other value goes to New Uri, which throws UriFormatException for a
        ''' relative or malformed address. In the Url setter, the new value reaches this method only
        ''' when the old address is local and the flag is still False, because AndAlso stops at the
        ''' first False.
        ''' </summary>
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
    ''' Carries the outcome of an asynchronous CustomerLogin to its handler. AsyncCompletedEventArgs
    ''' supplies Error, Cancelled and UserState, and this class adds the typed Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CustomerLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw return array from InvokeCompletedEventArgs.Results; element 0 holds the
        ''' operation's single return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' results holds the raw return values and may be Nothing when the call failed or was
        ''' cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws before any result is read: the stored error wrapped in a
                ' TargetInvocationException on failure, or an InvalidOperationException on
                ' cancellation. That makes results(0) safe to index only after success. Check
                ' Error and Cancelled first to avoid the throw.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as CustomerLoginCompletedEventArgs, but Result is the byte array returned by
    ''' GetInvoicePdf.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInvoicePdfCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly; here the only caller is
        ''' OnGetInvoicePdfOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Byte()
            Get
                ' Reading Result after a failed or cancelled call throws at this line, so the byte
                ' array is reached only after success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The XmlType attribute places the enum in the service's XML namespace. Members are written by
    ''' name, so renaming one changes what the server receives, while the numeric values never leave
    ''' the client.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3053"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://terminal.daltarex.de/")>  _
    Public Enum SendenParameter
        ''' <summary>
        ''' Papier is 0 and each later member counts up by one: Kuvert 1, Region 2, Druckart 3,
        ''' Druckmodus 4, Test 5. Inserting a member shifts the numbers of those after it. That
        ''' matters only to code that stores or compares the numeric values.
        ''' </summary>
        Papier = 0
        Kuvert
        Region
        Druckart
        Druckmodus
        Test
    End Enum
    
    ''' <summary>
    ''' Each delegate fixes the handler signature for one Completed event. sender is the proxy
    ''' instance that raised the event, because the completion methods pass Me.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CustomerLoginCompletedEventHandler(ByVal sender As Object, ByVal e As CustomerLoginCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CustomerAdressUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As CustomerAdressUpdateCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetParameterSendenCompletedEventHandler(ByVal sender As Object, ByVal e As GetParameterSendenCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetCustomerAuftragshistorieCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomerAuftragshistorieCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetCustomerBudgetCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomerBudgetCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub CreateInvoiceCompletedEventHandler(ByVal sender As Object, ByVal e As CreateInvoiceCompletedEventArgs)
    
    ''' <summary>
    ''' Handlers read the bytes through e.Result only after checking e.Error and e.Cancelled, since
    ''' Result throws otherwise.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetInvoicePdfCompletedEventHandler(ByVal sender As Object, ByVal e As GetInvoicePdfCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetInvoiceVerzugCompletedEventHandler(ByVal sender As Object, ByVal e As GetInvoiceVerzugCompletedEventArgs)
    
    ''' <summary>
    ''' Signature for GetSchriftverkehrCompleted; e.UserState returns the value passed to the
    ''' six-argument GetSchriftverkehrAsync, or Nothing for the five-argument overload.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub GetSchriftverkehrCompletedEventHandler(ByVal sender As Object, ByVal e As GetSchriftverkehrCompletedEventArgs)
End Namespace
