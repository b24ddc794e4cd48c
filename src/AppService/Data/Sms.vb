' Holds an SMS order as a serializable record of sender, type, scheduled date and time, message
' text, recipient and per-recipient list results, and collects such records in its SmsOrder list.
' The parameterless constructor prepares an empty list. The long constructor builds a separate
' instance from its eleven arguments and appends it, so the values live in the list element while
' the constructed object keeps its defaults. Every field, cost and success included, is held as
' text.
Namespace AppService.Data
<Serializable()> _
Public Class Sms
    ''' <summary>
    ''' No field here has an initializer, so every text property reads Nothing until set, unlike the
    ''' letter and fax records, which start some fields at String.Empty.
    ''' </summary>
    Private mAbsender As String
    Private mTyp As String
    Private mSheduleDate As String
    Private mSheduleTime As String
    Private mMessagebody As String
    Private mRecipient As String
    Private mRecListnummer As String
    Private mRecListNummerinfo As String
    Private mRecListSendekosten As String
    ''' <summary>
    ''' Backs the RecListMessage property even though its name lacks the List part.
    ''' </summary>
    Private mRecMessage As String
    Private mRecListSuccessfully As String
    Private mSmsOrder As List(Of Sms)

#Region "Properties"
    Public Property Absender() As String
        Get
            Return mAbsender
        End Get
        Set(ByVal value As String)
            mAbsender = value
        End Set
    End Property
    Public Property Typ() As String
        Get
            Return mTyp
        End Get
        Set(ByVal value As String)
            mTyp = value
        End Set
    End Property
    Public Property SheduleDate() As String
        Get
            Return mSheduleDate
        End Get
        Set(ByVal value As String)
            mSheduleDate = value
        End Set
    End Property
    Public Property SheduleTime() As String
        Get
            Return mSheduleTime
        End Get
        Set(ByVal value As String)
            mSheduleTime = value
        End Set
    End Property
    Public Property Messagebody() As String
        Get
            Return mMessagebody
        End Get
        Set(ByVal value As String)
            mMessagebody = value
        End Set
    End Property
    Public Property Recipient() As String
        Get
            Return mRecipient
        End Get
        Set(ByVal value As String)
            mRecipient = value
        End Set
    End Property
    Public Property RecListnummer() As String
        Get
            Return mRecListnummer
        End Get
        Set(ByVal value As String)
            mRecListnummer = value
        End Set
    End Property
    Public Property RecListnummerinfo() As String
        Get
            Return mRecListNummerinfo
        End Get
        Set(ByVal value As String)
            mRecListNummerinfo = value
        End Set
    End Property
    Public Property RecListSendekosten() As String
        Get
            Return mRecListSendekosten
        End Get
        Set(ByVal value As String)
            mRecListSendekosten = value
        End Set
    End Property
    Public Property RecListMessage() As String
        Get
            Return mRecMessage
        End Get
        Set(ByVal value As String)
            mRecMessage = value
        End Set
    End Property
    Public Property RecListSuccessfully() As String
        Get
            Return mRecListSuccessfully
        End Get
        Set(ByVal value As String)
            mRecListSuccessfully = value
        End Set
    End Property
    Public Property SmsOrder() As List(Of Sms)
        Get
            Return mSmsOrder
        End Get
        Set(ByVal value As List(Of Sms))
            mSmsOrder = value
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Creates the list up front so records can be added immediately; the nested temp record
    ''' receives its own empty list through this constructor.
    ''' </summary>
    Public Sub New()
        SmsOrder = New List(Of Sms)
    End Sub
    Public Sub New(ByVal aAbsender As String, ByVal aTyp As String, ByVal aSheduleDate As String, ByVal aSheduletime As String, ByVal aMessagebody As String, ByVal aRecipient As String, ByVal aRecListnummer As String, ByVal aRecListnummerinfo As String, ByVal aRecListSendekosten As String, ByVal aRecListMessage As String, ByVal aRecListsuccessfully As String)
        ' Arguments go into this new instance, not Me; after construction SmsOrder(0).Absender
        ' holds aAbsender while Absender on the outer object is Nothing.
        Dim temp As New Sms()
        With temp
            .Absender = aAbsender
            .Typ = aTyp
            .SheduleDate = aSheduleDate
            .SheduleTime = aSheduletime
            .Messagebody = aMessagebody
            .Recipient = aRecipient
            .RecListnummer = aRecListnummer
            .RecListnummerinfo = aRecListnummerinfo
            .RecListSendekosten = aRecListSendekosten
            .RecListMessage = aRecListMessage
            .RecListSuccessfully = aRecListsuccessfully
        End With

        ' This constructor does not chain to New(), so the field is Nothing here and the list is
        ' always created, leaving exactly one record in it.
        If SmsOrder Is Nothing Then
            SmsOrder = New List(Of Sms)
        End If
        SmsOrder.Add(temp)
    End Sub
#End Region


End Class
End Namespace
