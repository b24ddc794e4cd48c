' Prepares SMS jobs. It loads sender numbers and message types from the SMS service, builds
' recipient entries with initial status values, reads the current SMS budget and saves or loads
' the order list as a file. SmsOrder is the shared state: the constructor starts it empty,
' FillRecipients replaces it and Save writes it out. The Shared Load only returns a list, which
' the caller has to assign back to SmsOrder. Recipients is a DataTable counterpart that
' FillRecipients_ fills by column position.
Option Explicit On 
Option Strict Off

Imports ClientTerminal.AppService.Data
Imports System.Xml
Imports Microsoft.VisualBasic

Namespace AppService.JobService.Sms
    Public Class clsSMS
        Public mData As New Data.Sms
        Private clsf As New ClientTerminal.Standard.Funktionen
        Private clsPartner As New ClientTerminal.Schnittstelle.WebService.AppService.Partner.clsPartner
        Private mLogin As Schnittstelle.WebService.AppService.Login.clsLogin
        Private Property Login() As Schnittstelle.WebService.AppService.Login.clsLogin
            Get
                Return mLogin
            End Get
            Set(ByVal value As Schnittstelle.WebService.AppService.Login.clsLogin)
                mLogin = value
            End Set
        End Property
        Public ReadOnly Property MinBudget() As Integer
            Get
                Return 300
            End Get
        End Property

        Private mSmsOrder As List(Of Data.Sms)
        Public Property SmsOrder() As List(Of Data.Sms)
            Get
                Return mSmsOrder
            End Get
            Set(ByVal value As List(Of Data.Sms))
                mSmsOrder = value
            End Set
        End Property

        Private mRecipients As DataTable
        Public Property Recipients() As DataTable
            Get
                ' The table is created on first access, so the getter never returns Nothing.
                If mRecipients Is Nothing Then
                    mRecipients = New DataTable
                End If
                ' Columns are added again if an empty table was assigned through the setter. Their
                ' order matters, because FillRecipients_ writes by index.
                If mRecipients.Columns.Count <= 0 Then
                    With mRecipients.Columns
                        .Add("nummer")
                        .Add("nummerinfo")
                        .Add("Sendekosten")
                        .Add("Message")
                        .Add("Successfully")
                    End With
                End If
                Return mRecipients
            End Get
            Set(ByVal value As DataTable)
                mRecipients = value
            End Set
        End Property

        Public Sub New(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin)
            ' The field is set directly; the constructor also starts SmsOrder as an empty list so
            ' Save works before FillRecipients.
            mLogin = aLogin
            SmsOrder = New List(Of Data.Sms)
        End Sub

        Public Function GetAbsender(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As DataTable
            ' A new proxy is created per call, with its URL set before the request, and the login
            ' supplies user name and password.
            Dim clsAWSms As New ClientTerminal.WebServiceSmsVersand.WebServiceSmsVersand
            clsAWSms.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.SmsVersand)
            Dim xmlBase As XmlElement = clsAWSms.GetAbsender(aLogin.Username, aLogin.Password)
            ' Datatable Setup
            Dim dt As New DataTable
            dt.Columns.Add("nummer")

            For Each xmlNode As XmlNode In xmlBase.ChildNodes
                Dim dr As DataRow = dt.NewRow
                ' Vorgaben
                dr("nummer") = xmlNode.Attributes.GetNamedItem("nummer").InnerText
                dt.Rows.Add(dr)
            Next

            Return dt
        End Function

        Public Function GetSmsTyp(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As DataTable
            Dim clsAWSms As New ClientTerminal.WebServiceSmsVersand.WebServiceSmsVersand
            clsAWSms.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.SmsVersand)
            Dim xmlBase As XmlElement = clsAWSms.GetSmsTyp(aLogin.Username, aLogin.Password)
            ' Datatable Setup
            Dim dt As New DataTable
            With dt.Columns
                .Add("value")
                .Add("text")
            End With

            For Each xmlNode As XmlNode In xmlBase.ChildNodes
                Dim dr As DataRow = dt.NewRow
                ' Vorgaben
                dr("value") = xmlNode.Attributes.GetNamedItem("value").InnerText
                dr("text") = xmlNode.Attributes.GetNamedItem("text").InnerText
                dt.Rows.Add(dr)
            Next

            Return dt
        End Function

        Public Function FillRecipients(ByVal SmsOrder As List(Of Data.Sms), Optional ByVal SmsOrderBefore As List(Of Data.Sms) = Nothing) As List(Of Data.Sms)
            Dim lRecipients As New List(Of Data.Sms)
            ' When an earlier non-empty list is given, new entries are appended to that same list
            ' object, so the caller's list grows too.
            If Not SmsOrderBefore Is Nothing AndAlso SmsOrderBefore.Count > 0 Then
                lRecipients = SmsOrderBefore
            End If

            Dim msOrderData As Data.Sms
            For Each orderdata As Data.Sms In SmsOrder
                ' Each order is copied into a new object, and the three status fields are reset to
                ' text defaults: cost "0", success "-1", message "-".
                msOrderData = New Data.Sms
                With msOrderData
                    .Absender = orderdata.Absender
                    .Typ = orderdata.Typ
                    .SheduleDate = orderdata.SheduleDate
                    .SheduleTime = orderdata.SheduleTime
                    .Messagebody = orderdata.Messagebody
                    .Recipient = orderdata.Recipient
                    .RecListnummer = orderdata.RecListnummer
                    .RecListnummerinfo = orderdata.RecListnummerinfo
                    .RecListSendekosten = String.Format("{0}", 0)
                    .RecListSuccessfully = String.Format("{0}", -1)
                    .RecListMessage = String.Format("{0}", "-")
                End With
                lRecipients.Add(msOrderData)
            Next
            ' Me is needed because the parameter named SmsOrder hides the property; the property
            ' is replaced by the combined list.
            Me.SmsOrder = lRecipients
            Return lRecipients
        End Function

        Public Function FillRecipients_(ByVal theRecipients As List(Of String), Optional ByVal RecipientsBefore As DataTable = Nothing) As DataTable
            Dim dtRecipients As DataTable = Recipients
            ' A non-empty earlier table is extended in place and must have at least five columns
            ' in the same order as Recipients.
            If Not RecipientsBefore Is Nothing AndAlso RecipientsBefore.Rows.Count > 0 Then
                dtRecipients = RecipientsBefore
            End If
            For Each recData As String In theRecipients
                Dim dr As DataRow = dtRecipients.NewRow
                ' Positions follow the Recipients columns: nummer and nummerinfo both get the
                ' number, then cost "0", message "-" and success "-1".
                dr(0) = String.Format("{0}", recData)
                dr(1) = String.Format("{0}", recData)
                dr(2) = String.Format("{0}", 0)
                dr(3) = String.Format("{0}", "-")
                dr(4) = String.Format("{0}", -1)
                dtRecipients.Rows.Add(dr)
            Next
            Recipients = dtRecipients
            Return dtRecipients
        End Function

        ''' <summary>
        ''' Returns the budget of the first node for SmsOnlineSenden, or 0 if the reply contains
        ''' none.
        ''' </summary>
        Public Function GetCurrentBudget(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As Double
            Dim result As Double = 0

            ' The request is limited to the SmsOnlineSenden cost centre; the loop still checks
            ' each node's KostenstelleEnum.
            Dim xmlBase As XmlElement = clsPartner.GetCurrentBudget(aLogin, Common.Enumeration.Kostenstelle.SmsOnlineSenden)

            Dim Kostenstelle As String
            Dim BudgetWert As Double
            Dim kostenstellenEnumID As Integer
            For Each xmlnode As XmlNode In xmlBase.ChildNodes
                kostenstellenEnumID = xmlnode.Attributes.GetNamedItem("KostenstelleEnum").InnerText
                Kostenstelle = xmlnode.Attributes.GetNamedItem("ArtikelBez").InnerText
                ' CDbl uses the current culture and the value is not divided by 100, unlike the
                ' de-DE parse with 0.01 scaling in clsPartner.GetAllBudget.
                BudgetWert = CDbl(xmlnode.Attributes.GetNamedItem("Budget").InnerText)
                If kostenstellenEnumID.Equals(Common.Enumeration.Kostenstelle.SmsOnlineSenden) Then
                    result = BudgetWert
                    Exit For
                End If
            Next
            Return result
        End Function

        Public Sub Save(ByVal aDataPathFullname As String)
            ' Writes the current SmsOrder list, so FillRecipients must have run for recipients to
            ' be included.
            AppService.Data.Serializer.Serialize(aDataPathFullname, SmsOrder)
        End Sub

        Public Shared Function Load(ByVal aDataPathFullname As String) As List(Of Data.Sms)
            ' As a Shared method it touches no instance; the returned list is not stored in any
            ' SmsOrder.
            Return AppService.Data.Serializer.DeSerialize(Of List(Of Data.Sms))(aDataPathFullname)
        End Function

    End Class
End Namespace
