' Wraps the outcome of ten asynchronous web service calls, one class per operation, so that
' completion handlers can read a typed result. Each class keeps the raw object array from the call
' and hands the error, the cancellation flag and the caller's state to AsyncCompletedEventArgs.
' Its Result property first lets the base class throw for a failed or cancelled call, and only
' then casts the first array element. This means a value can only be read after a successful
' completion. Nine classes return an XmlElement, and
' DownloadCurrentApplicationVersionCompletedEventArgs returns a byte array.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WebServiceAdministration
    
    ''' <summary>
    ''' Carries the GetPartnerCollection outcome. The constructor is Friend, so only code in this
    ''' assembly can create an instance, and handlers receive it ready-made.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPartnerCollectionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw return values of the call; only index 0 is ever read. The array reference is kept as
        ''' given, not copied.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Throws before the cast when the call did not succeed. A stored error is rethrown
                ' wrapped in a TargetInvocationException, and a cancelled call raises
                ' InvalidOperationException, so Result never yields a value for an unsuccessful
                ' call.
                Me.RaiseExceptionIfNecessary
                ' CType raises InvalidCastException if element 0 is not an XmlElement, while a
                ' Nothing element simply returns Nothing.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as the other XML results; the version information arrives as an XmlElement, not
    ''' as a string or number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCurrentApplicationVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Handlers that want to avoid an exception should check Error and Cancelled before
                ' reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The only class here whose Result is a byte array rather than XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DownloadCurrentApplicationVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Byte()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the same array reference held in results(0), so a handler that changes
                ' its bytes changes what later reads of Result return.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result for the GetNewSeriennummer call, read as XML like the others.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetNewSeriennummerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result for the AutomaticInvoiceCreator call. Whatever the operation does on the server, the
    ''' client only receives the XmlElement returned in element 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AutomaticInvoiceCreatorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                ' Same guard as in every class here: error first, then cancellation, then the
                ' cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result for the GetBankverbindung call, delivered as XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetBankverbindungCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result for the GetBestellungenNichtBezahlt call, delivered as XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetBestellungenNichtBezahltCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result for the SetZahlungseingang call; even this update-style operation reports its answer
    ''' as an XmlElement.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SetZahlungseingangCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result for the GetPartnerDetailAdmin call, delivered as XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPartnerDetailAdminCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Result for the PartnerAdminManager call, delivered as XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute,  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PartnerAdminManagerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlElement
            Get
                Me.RaiseExceptionIfNecessary
                ' An empty results array would make this index throw IndexOutOfRangeException, but
                ' only after the error and cancellation checks have passed.
                Return CType(Me.results(0),System.Xml.XmlElement)
            End Get
        End Property
    End Class
    
End Namespace
