' Holds one partner record as plain properties and moves it between two SOAP services: the
' customer-information service and the administration service. GetCustomer and
' GetCustomerByCustomerId call a service, take the first child element of the XML reply and copy
' its attributes into the properties. SetCustomerByCustomerId goes the other way: it packs the
' properties into a key/value DataTable, converts that to XML and sends it. The remaining methods
' are thin pass-throughs that return the service's XML unchanged. Every call builds a fresh proxy,
' points it at a URL from the shared helper and passes the caller's username and password, so no
' session state is kept between calls.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml


Namespace Schnittstelle.WebService.AppService.Partner


''' <summary>
''' Instances keep their state between calls. A Get method overwrites only the fields it reads, so
''' values left by an earlier call or set by the caller are still there when SetCustomerByCustomerId
''' packs the table.
''' </summary>
Public Class clsPartner

#Region "Declarations"
    ''' <summary>
    ''' Shared helper created once per instance. Every service method asks it for the endpoint URL,
    ''' and SetCustomerByCustomerId also uses it to turn the key/value table into XML.
    ''' </summary>
    Private clsf As New ClientTerminal.Standard.Funktionen

#End Region


#Region "Properties"


    ''' <summary>
    ''' Filled from the "pnr" attribute by both Get methods and quoted in the success message after
    ''' saving.
    ''' </summary>
    Private mKundennummer As String
    Public Property Kundennummer() As String
        Get
            Return mKundennummer
        End Get
        Set(ByVal value As String)
            mKundennummer = value
        End Set
    End Property

    ''' <summary>
    ''' Match1, Match2 and Fremdnummer are filled only by GetCustomerByCustomerId, so after
    ''' GetCustomer they still hold whatever was there before.
    ''' </summary>
    Private mMatch1 As String
    Public Property Match1() As String
        Get
            Return mMatch1
        End Get
        Set(ByVal value As String)
            mMatch1 = value
        End Set
    End Property

    Private mMatch2 As String
    Public Property Match2() As String
        Get
            Return mMatch2
        End Get
        Set(ByVal value As String)
            mMatch2 = value
        End Set
    End Property

    Private mFremdnummer As String
    Public Property Fremdnummer() As String
        Get
            Return mFremdnummer
        End Get
        Set(ByVal value As String)
            mFremdnummer = value
        End Set
    End Property


    Private mGeburtstag As Date
    Public Property Geburtstag() As Date
        Get
            Return mGeburtstag
        End Get
        Set(ByVal value As Date)
            ' Only dates strictly between Date.MinValue and Date.MaxValue are kept. Both bounds
            ' themselves end up stored as Date.MinValue, e.g. assigning Date.MaxValue leaves
            ' Date.MinValue.
            If value > Date.MinValue AndAlso value < Date.MaxValue Then
                mGeburtstag = value
            Else
                mGeburtstag = Date.MinValue
            End If
        End Set
    End Property

    Private mKundenname As String
    Public Property Kundenname() As String
        Get
            Return mKundenname
        End Get
        Set(ByVal value As String)
            mKundenname = value
        End Set
    End Property

    ''' <summary>
    ''' The seven address lines are read from the attributes postaddressline1 to postaddressline7
    ''' but are sent back under the keys adressline1 to adressline7.
    ''' </summary>
    Private mAdressline1 As String
    Public Property Adressline1() As String
        Get
            Return mAdressline1
        End Get
        Set(ByVal value As String)
            mAdressline1 = value
        End Set
    End Property

    Private mAdressline2 As String
    Public Property Adressline2() As String
        Get
            Return mAdressline2
        End Get
        Set(ByVal value As String)
            mAdressline2 = value
        End Set
    End Property

    Private mAdressline3 As String
    Public Property Adressline3() As String
        Get
            Return mAdressline3
        End Get
        Set(ByVal value As String)
            mAdressline3 = value
        End Set
    End Property

    Private mAdressline4 As String
    Public Property Adressline4() As String
        Get
            Return mAdressline4
        End Get
        Set(ByVal value As String)
            mAdressline4 = value
        End Set
    End Property

    Private mAdressline5 As String
    Public Property Adressline5() As String
        Get
            Return mAdressline5
        End Get
        Set(ByVal value As String)
            mAdressline5 = value
        End Set
    End Property

    Private mAdressline6 As String
    Public Property Adressline6() As String
        Get
            Return mAdressline6
        End Get
        Set(ByVal value As String)
            mAdressline6 = value
        End Set
    End Property

    Private mAdressline7 As String
    Public Property Adressline7() As String
        Get
            Return mAdressline7
        End Get
        Set(ByVal value As String)
            mAdressline7 = value
        End Set
    End Property


    ''' <summary>
    ''' Strasse, Hausnummer, Plz and Ort are not filled by either Get method and are not sent by
    ''' SetCustomerByCustomerId. CheckProperties reads them, so the caller must set them before
    ''' Aktivieren runs.
    ''' </summary>
    Private mStrasse As String
    Public Property Strasse() As String
        Get
            Return mStrasse
        End Get
        Set(ByVal value As String)
            mStrasse = value
        End Set
    End Property

    Private mHausnummer As String
    Public Property Hausnummer() As String
        Get
            Return mHausnummer
        End Get
        Set(ByVal value As String)
            mHausnummer = value
        End Set
    End Property

    Private mPlz As String
    Public Property Plz() As String
        Get
            Return mPlz
        End Get
        Set(ByVal value As String)
            mPlz = value
        End Set
    End Property

    Private mOrt As String
    Public Property Ort() As String
        Get
            Return mOrt
        End Get
        Set(ByVal value As String)
            mOrt = value
        End Set
    End Property

    Private mTelefon As String
    Public Property Telefon() As String
        Get
            Return mTelefon
        End Get
        Set(ByVal value As String)
            mTelefon = value
        End Set
    End Property

    Private mFax As String
    Public Property Fax() As String
        Get
            Return mFax
        End Get
        Set(ByVal value As String)
            mFax = value
        End Set
    End Property

    Private mMobil As String
    Public Property Mobil() As String
        Get
            Return mMobil
        End Get
        Set(ByVal value As String)
            mMobil = value
        End Set
    End Property

    Private mEmail As String
    Public Property Email() As String
        Get
            Return mEmail
        End Get
        Set(ByVal value As String)
            mEmail = value
        End Set
    End Property

    Private mSeriennummer As String
    Public Property Seriennummer() As String
        Get
            Return mSeriennummer
        End Get
        Set(ByVal value As String)
            mSeriennummer = value
        End Set
    End Property

    ''' <summary>
    ''' Both Get methods return this value. It is set to True only when the "aktivkunde" attribute
    ''' is exactly "1".
    ''' </summary>
    Private mIsAktivkunde As Boolean
    Public Property IsAktivkunde() As Boolean
        Get
            Return mIsAktivkunde
        End Get
        Set(ByVal value As Boolean)
            mIsAktivkunde = value
        End Set
    End Property

    Private mIsGetNewsletter As Boolean
    Public Property IsGetNewsletter() As Boolean
        Get
            Return mIsGetNewsletter
        End Get
        Set(ByVal value As Boolean)
            mIsGetNewsletter = value
        End Set
    End Property


    Private mAnredeNewsletter As String
    Public Property AnredeNewsletter() As String
        Get
            Return mAnredeNewsletter
        End Get
        Set(ByVal value As String)
            mAnredeNewsletter = value
        End Set
    End Property

    Private mAnredeKorrespondenz As String
    Public Property AnredeKorrespondenz() As String
        Get
            Return mAnredeKorrespondenz
        End Get
        Set(ByVal value As String)
            mAnredeKorrespondenz = value
        End Set
    End Property

    Private mLoginUsername As String
    Public Property LoginUsername() As String
        Get
            Return mLoginUsername
        End Get
        Set(ByVal value As String)
            mLoginUsername = value
        End Set
    End Property

    Private mLoginPassword As String
    Public Property LoginPassword() As String
        Get
            Return mLoginPassword
        End Get
        Set(ByVal value As String)
            mLoginPassword = value
        End Set
    End Property

    ''' <summary>
    ''' The bank fields map to the numbered attributes bank1, iban1, blz1, kto1 and ktoinhaber1, and
    ''' the same names are used as keys when saving.
    ''' </summary>
    Private mBankbez As String
    Public Property Bankbez() As String
        Get
            Return mBankbez
        End Get
        Set(ByVal value As String)
            mBankbez = value
        End Set
    End Property

    Private mBankiban As String
    Public Property BankIban() As String
        Get
            Return mBankiban
        End Get
        Set(ByVal value As String)
            mBankiban = value
        End Set
    End Property


    Private mBankBlz As String
    Public Property BankBlz() As String
        Get
            Return mBankBlz
        End Get
        Set(ByVal value As String)
            mBankBlz = value
        End Set
    End Property

    Private mBankKontonummer As String
    Public Property BankKontonummer() As String
        Get
            Return mBankKontonummer
        End Get
        Set(ByVal value As String)
            mBankKontonummer = value
        End Set
    End Property

    ''' <summary>
    ''' When filled from a string attribute, implicit conversion parses the number with the current
    ''' culture's decimal separator.
    ''' </summary>
    Private mZahlungsziel As Double
    Public Property Zahlungsziel() As Double
        Get
            Return mZahlungsziel
        End Get
        Set(ByVal value As Double)
            mZahlungsziel = value
        End Set
    End Property

    Private mKreditlimit As Double
    Public Property Kreditlimit() As Double
        Get
            Return mKreditlimit
        End Get
        Set(ByVal value As Double)
            mKreditlimit = value
        End Set
    End Property

    Private mSkontoprozent As Double
    Public Property Skontoprozent() As Double
        Get
            Return mSkontoprozent
        End Get
        Set(ByVal value As Double)
            mSkontoprozent = value
        End Set
    End Property

    Private mSkontotage As Integer
    Public Property Skontotage() As Integer
        Get
            Return mSkontotage
        End Get
        Set(ByVal value As Integer)
            mSkontotage = value
        End Set
    End Property


    ''' <summary>
    ''' Neither Get method reads this value; its only use here is the row that
    ''' SetCustomerByCustomerId sends.
    ''' </summary>
    Private mLiefersperre As Boolean
    Public Property Liefersperre() As Boolean
        Get
            Return mLiefersperre
        End Get
        Set(ByVal value As Boolean)
            mLiefersperre = value
        End Set
    End Property


    Private mBankKontoinhaber As String
    Public Property BankKontoinhaber() As String
        Get
            Return mBankKontoinhaber
        End Get
        Set(ByVal value As String)
            mBankKontoinhaber = value
        End Set
    End Property

    Private mRechnungsversandId As Integer
    Public Property RechnungsversandId() As Integer
        Get
            Return mRechnungsversandId
        End Get
        Set(ByVal value As Integer)
            mRechnungsversandId = value
        End Set
    End Property

    Private mBemerkungIntern As String
    Public Property BemerkungIntern() As String
        Get
            Return mBemerkungIntern
        End Get
        Set(ByVal value As String)
            mBemerkungIntern = value
        End Set
    End Property

#End Region


#Region "Functions"

    ''' <summary>
    ''' Logs in against the customer-information service with the given credentials and copies the
    ''' first customer element's attributes into this instance. If the reply has no child elements,
    ''' nothing is copied and the method returns the previous IsAktivkunde value, which is False on
    ''' a new instance.
    ''' </summary>
    Public Function GetCustomer(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As Boolean
        Dim objInformation As New ClientTerminal.WebServiceCustomerInformation.WebServiceCustomerInformation
        ' Each call builds its own proxy. The URL comes from the helper, keyed by the service
        ' enum, so the endpoint is changed there rather than here.
        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Kundeninformation)
        ' CustomerLogin returns a root element whose children are customer elements. A Nothing
        ' reply would make the loop below throw NullReferenceException when it reads ChildNodes.
        Dim elementRoot As XmlElement = objInformation.CustomerLogin(aLogin.Username, aLogin.Password)
        Dim elementCustomer As XmlNode
        For Each elementCustomer In elementRoot.ChildNodes
            ' GetNamedItem yields Nothing for an absent attribute, so every attribute listed here
            ' must be present or reading InnerText throws NullReferenceException. An empty
            ' attribute simply gives an empty string.
            Me.Kundennummer = elementCustomer.Attributes.GetNamedItem("pnr").InnerText
            Me.Kundenname = elementCustomer.Attributes.GetNamedItem("pnr").InnerText
            Me.Adressline1 = elementCustomer.Attributes.GetNamedItem("postaddressline1").InnerText
            Me.Adressline2 = elementCustomer.Attributes.GetNamedItem("postaddressline2").InnerText
            Me.Adressline3 = elementCustomer.Attributes.GetNamedItem("postaddressline3").InnerText
            Me.Adressline4 = elementCustomer.Attributes.GetNamedItem("postaddressline4").InnerText
            Me.Adressline5 = elementCustomer.Attributes.GetNamedItem("postaddressline5").InnerText
            Me.Adressline6 = elementCustomer.Attributes.GetNamedItem("postaddressline6").InnerText
            Me.Adressline7 = elementCustomer.Attributes.GetNamedItem("postaddressline7").InnerText
            Me.Telefon = elementCustomer.Attributes.GetNamedItem("telefon").InnerText
            Me.Fax = elementCustomer.Attributes.GetNamedItem("fax").InnerText
            Me.Email = elementCustomer.Attributes.GetNamedItem("email").InnerText
            Me.Seriennummer = elementCustomer.Attributes.GetNamedItem("seriennummer").InnerText
            ' IIf returns Object, which is converted back to Boolean. The comparison is ordinal
            ' and case-sensitive, so "1" gives True while "0", "true" or an empty value give
            ' False.
            Me.IsAktivkunde = IIf(elementCustomer.Attributes.GetNamedItem("aktivkunde").InnerText.Equals("1"), True, False)
            ' XML attribute names are case-sensitive, so the attribute must arrive spelled exactly
            ' "IsGetNewsletter".
            Me.IsGetNewsletter = IIf(elementCustomer.Attributes.GetNamedItem("IsGetNewsletter").InnerText.Equals("1"), True, False)
            Me.AnredeNewsletter = elementCustomer.Attributes.GetNamedItem("anredenewsletter").InnerText
            ' Only the first child is read; any further elements in the reply are ignored.
            Exit For
        Next
        Return Me.IsAktivkunde
    End Function

    ''' <summary>
    ''' Loads one partner by id through the administration service and fills many more fields than
    ''' GetCustomer, including match, bank, payment and login data. The same first-child-only rule
    ''' and the same IsAktivkunde return value apply.
    ''' </summary>
    Public Function GetCustomerByCustomerId(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aCustomerId As Integer) As Boolean
        Dim objInformation As New ClientTerminal.WebServiceAdministration.WebServiceAdministration
        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Administration)
        ' The id travels as a string, e.g. CStr(42) gives "42".
        Dim elementRoot As XmlElement = objInformation.GetPartnerDetailAdmin(aLogin.Username, aLogin.Password, CStr(aCustomerId))
        Dim elementCustomer As XmlNode
        For Each elementCustomer In elementRoot.ChildNodes
            Me.Kundennummer = elementCustomer.Attributes.GetNamedItem("pnr").InnerText
            Me.Match1 = elementCustomer.Attributes.GetNamedItem("match1").InnerText
            Me.Match2 = elementCustomer.Attributes.GetNamedItem("match2").InnerText
            Me.Fremdnummer = elementCustomer.Attributes.GetNamedItem("fremdnummer").InnerText
            Me.Kundenname = elementCustomer.Attributes.GetNamedItem("kontakt").InnerText
            Me.Adressline1 = elementCustomer.Attributes.GetNamedItem("postaddressline1").InnerText
            Me.Adressline2 = elementCustomer.Attributes.GetNamedItem("postaddressline2").InnerText
            Me.Adressline3 = elementCustomer.Attributes.GetNamedItem("postaddressline3").InnerText
            Me.Adressline4 = elementCustomer.Attributes.GetNamedItem("postaddressline4").InnerText
            Me.Adressline5 = elementCustomer.Attributes.GetNamedItem("postaddressline5").InnerText
            Me.Adressline6 = elementCustomer.Attributes.GetNamedItem("postaddressline6").InnerText
            Me.Adressline7 = elementCustomer.Attributes.GetNamedItem("postaddressline7").InnerText
            ' Assigning the attribute text to a Date property relies on implicit conversion under
            ' the current culture. An unparsable or empty text throws InvalidCastException before
            ' the setter runs, and a parsed value then goes through the Geburtstag range check.
            Me.Geburtstag = elementCustomer.Attributes.GetNamedItem("geburtsdatum").InnerText
            Me.Telefon = elementCustomer.Attributes.GetNamedItem("telefon").InnerText
            Me.Mobil = elementCustomer.Attributes.GetNamedItem("mobil").InnerText
            Me.Fax = elementCustomer.Attributes.GetNamedItem("fax").InnerText
            Me.Email = elementCustomer.Attributes.GetNamedItem("email").InnerText
            Me.Seriennummer = elementCustomer.Attributes.GetNamedItem("seriennummer").InnerText
            Me.IsAktivkunde = IIf(elementCustomer.Attributes.GetNamedItem("aktivkunde").InnerText.Equals("1"), True, False)
            Me.IsGetNewsletter = IIf(elementCustomer.Attributes.GetNamedItem("IsGetNewsletter").InnerText.Equals("1"), True, False)
            ' These names differ in case from GetCustomer ("anredeNewsletter" here,
            ' "anredenewsletter" there). Because XML names are case-sensitive, each call expects
            ' its own service's spelling.
            Me.AnredeNewsletter = elementCustomer.Attributes.GetNamedItem("anredeNewsletter").InnerText
            Me.AnredeKorrespondenz = elementCustomer.Attributes.GetNamedItem("anredeKorrespondenz").InnerText
            Me.LoginUsername = elementCustomer.Attributes.GetNamedItem("username").InnerText
            Me.LoginPassword = elementCustomer.Attributes.GetNamedItem("passwort").InnerText
            Me.Bankbez = elementCustomer.Attributes.GetNamedItem("bank1").InnerText
            Me.BankIban = elementCustomer.Attributes.GetNamedItem("iban1").InnerText
            Me.BankBlz = elementCustomer.Attributes.GetNamedItem("blz1").InnerText
            Me.BankKontonummer = elementCustomer.Attributes.GetNamedItem("kto1").InnerText
            Me.BankKontoinhaber = elementCustomer.Attributes.GetNamedItem("ktoinhaber1").InnerText
            Me.BemerkungIntern = elementCustomer.Attributes.GetNamedItem("bemerkung").InnerText
            ' From here on, string attributes are converted implicitly to Integer and Double. A
            ' blank or non-numeric value throws InvalidCastException, and decimals are parsed with
            ' the current culture, so the same text can convert differently on machines with
            ' different regional settings.
            Me.RechnungsversandId = elementCustomer.Attributes.GetNamedItem("rechnungsversandid").InnerText
            Me.Zahlungsziel = elementCustomer.Attributes.GetNamedItem("zahlungsziel").InnerText
            Me.Kreditlimit = elementCustomer.Attributes.GetNamedItem("kreditlimit").InnerText
            Me.Skontoprozent = elementCustomer.Attributes.GetNamedItem("skonto").InnerText
            Me.Skontotage = elementCustomer.Attributes.GetNamedItem("sktage").InnerText
            Exit For
        Next
        Return Me.IsAktivkunde
    End Function

    ''' <summary>
    ''' Sends every editable field as a key/value row to the Administration service. The outcome is
    ''' reported to the user through a MessageBox and returned as True on success.
    ''' </summary>
    Public Function SetCustomerByCustomerId(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aPartnerId As Integer) As Boolean
        Dim bdatasource As System.Data.DataTable

        ' Two untyped columns, "key" and "value". Each property becomes one row whose key is the
        ' field name the service expects.
        bdatasource = New DataTable
        With bdatasource.Columns
            .Add("key")
            .Add("value")
        End With
        bdatasource.Rows.Add(SetNewRow(bdatasource, "pnr", Me.Kundenname))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "fremdnummer", Me.Fremdnummer))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "match1", Me.Match1))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "match2", Me.Match2))
        ' SetNewRow takes a String, so non-string properties are converted implicitly here and
        ' below. Booleans become "True" or "False", while numbers and the birthday are formatted
        ' with the current culture.
        bdatasource.Rows.Add(SetNewRow(bdatasource, "geburtsdatum", Me.Geburtstag))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "adressline1", Me.Adressline1))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "adressline2", Me.Adressline2))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "adressline3", Me.Adressline3))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "adressline4", Me.Adressline4))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "adressline5", Me.Adressline5))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "adressline6", Me.Adressline6))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "adressline7", Me.Adressline7))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "telefon", Me.Telefon))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "mobil", Me.Mobil))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "fax", Me.Fax))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "email", Me.Email))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "bank1", Me.Bankbez))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "iban1", Me.BankIban))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "blz1", Me.BankBlz))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "kto1", Me.BankKontonummer))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "ktoinhaber1", Me.BankKontoinhaber))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "rechnungsversandid", Me.RechnungsversandId))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "zahlungsziel", Me.Zahlungsziel))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "kreditlimit", Me.Kreditlimit))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "skonto", Me.Skontoprozent))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "sktage", Me.Skontotage))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "lieersperre", Me.Liefersperre))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "username", Me.LoginUsername))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "passwort", Me.LoginPassword))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "anredekorrespondenz", Me.AnredeKorrespondenz))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "anredenewsletter", Me.AnredeNewsletter))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "IsGetNewsletter", Me.IsGetNewsletter))
        bdatasource.Rows.Add(SetNewRow(bdatasource, "bemerkung", Me.BemerkungIntern))
        ' The helper receives the table and the root name "root"; the element it returns is the
        ' payload for PartnerAdminManager.
        Dim elementRoot As XmlElement = clsf.DataTable2XML(bdatasource, "root")
        Dim updateStatus As String
        Dim objAdministration As New ClientTerminal.WebServiceAdministration.WebServiceAdministration
        objAdministration.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Administration)
        ' The fourth argument is chosen from aPartnerId: 2 for zero or more and 1 for a negative
        ' id, e.g. 42 gives 2 and -1 gives 1. aPartnerId itself is also passed as the last
        ' argument.
        Dim customer As XmlElement = objAdministration.PartnerAdminManager(aLogin.Username, aLogin.Password, elementRoot, IIf((aPartnerId >= 0), 2, IIf((aPartnerId < 0), 1, 9)), aPartnerId)
        Dim elementCustomer As XmlNode
        updateStatus = String.Empty
        ' Iterating the element walks its child nodes. If several come back, the "Update"
        ' attribute of the last one decides the message. An empty response leaves updateStatus
        ' empty and shows the error message.
        For Each elementCustomer In customer
            updateStatus = elementCustomer.Attributes.GetNamedItem("Update").InnerText
        Next
        ' The success message quotes Kundennummer, not aPartnerId, so it shows whatever number the
        ' last Get call or the caller left in that property.
        Select Case updateStatus
            Case "1"
                MessageBox.Show(String.Format("Der Partner {0} wurde erfolgreich gespeichert.", Me.Kundennummer), "Erfolgreich gespeichert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case Else
                MessageBox.Show(String.Format("Sorry, während der Transaktion ist ein interner Fehler aufgetreten.{0}Bitte versuchen Sie es später erneut.", Environment.NewLine), "Interner Fehler aufgetreten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
        ' True only when "Update" is exactly "1", matching the success dialog. The dialogs are
        ' modal, so the method returns only after the user closes one.
        Return updateStatus = "1"
    End Function

    ''' <summary>
    ''' NewRow builds a row with aAdress's schema but does not attach it; each caller above attaches
    ''' it to the same table through Rows.Add. The table needs "key" and "value" columns, otherwise
    ''' Item throws ArgumentException.
    ''' </summary>
    Private Function SetNewRow(ByVal aAdress As DataTable, ByVal aKey As String, ByVal aValue As String) As DataRow
        Dim rowAdress As DataRow
        rowAdress = aAdress.NewRow
        rowAdress.Item("key") = aKey
        rowAdress.Item("value") = aValue
        Return rowAdress
    End Function
    ''' <summary>
    ''' Returns exactly what CheckProperties returns; no service is contacted.
    ''' </summary>
    Public Function Aktivieren() As Boolean
        Dim ReturnValue As Boolean = False
        ReturnValue = CheckProperties()
        If ReturnValue = True Then

        Else
            ReturnValue = False
        End If
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Inspects ten string properties in order, ending with Seriennummer. A property that was never
    ''' assigned is Nothing, and reading its Length throws NullReferenceException, so every checked
    ''' property must be set before this runs.
    ''' </summary>
    Private Function CheckProperties() As Boolean
        Dim ReturnValue As Boolean = True
        If Me.Kundennummer.Length > 0 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        If Me.Kundenname.Length > 0 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        If Me.Strasse.Length > 0 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        If Me.Hausnummer.Length > 0 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        ' Only the length is tested, not the content: "12345" and "ABCDE" both pass, while "1234"
        ' and "123456" fail.
        If Me.Plz.Length = 5 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        If Me.Ort.Length > 0 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        If Me.Telefon.Length > 0 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        If Me.Fax.Length > 0 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        If Me.Email.Length > 0 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        If Me.Seriennummer.Length > 0 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Fetches the parameters for KeyParam from the customer-information service and turns each
    ''' child element into one row with id, value and default, all stored as text. An empty reply
    ''' yields an empty table that still has the three columns.
    ''' </summary>
    Public Function GetAllParameterOfCustomer(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal KeyParam As Common.Enumeration.SendenParameter) As DataTable
        Dim Row As DataRow
        Dim parameterTable As Data.DataTable = New DataTable
        With parameterTable.Columns
            .Add("id")
            .Add("value")
            .Add("default")
        End With
        Dim objInformation As New ClientTerminal.WebServiceCustomerInformation.WebServiceCustomerInformation
        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Kundeninformation)
        Dim senderTable As XmlElement = objInformation.GetParameterSenden(aLogin.Username, aLogin.Password, KeyParam)
        Dim elementCustomer As XmlNode

        ' Unlike the Get methods, this loop reads every child, not just the first. A child missing
        ' any of the three attributes throws NullReferenceException.
        For Each elementCustomer In senderTable.ChildNodes
            Row = parameterTable.NewRow
            Row("id") = elementCustomer.Attributes.GetNamedItem("id").InnerText
            Row("value") = elementCustomer.Attributes.GetNamedItem("value").InnerText
            Row("default") = elementCustomer.Attributes.GetNamedItem("default").InnerText
            parameterTable.Rows.Add(Row)
        Next
        Return parameterTable
    End Function

    ''' <summary>
    ''' Pass-through: returns the service's XML for the date range untouched, with no parsing or
    ''' range validation here.
    ''' </summary>
    Public Function GetAuftragshistorieOfCustomer(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aVonDatum As Date, ByVal aBisDatum As Date) As XmlElement
        Dim objInformation As New ClientTerminal.WebServiceCustomerInformation.WebServiceCustomerInformation
        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Kundeninformation)
        Return objInformation.GetCustomerAuftragshistorie(aLogin.Username, aLogin.Password, aVonDatum, aBisDatum)
    End Function

    ''' <summary>
    ''' Returns the raw XML element from GetCustomerBudget without parsing it.
    ''' </summary>
    Public Function GetCurrentBudget(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aKostenstelle As Common.Enumeration.Kostenstelle) As XmlElement
        Dim objInformation As ClientTerminal.WebServiceCustomerInformation.WebServiceCustomerInformation

        objInformation = New ClientTerminal.WebServiceCustomerInformation.WebServiceCustomerInformation
        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Kundeninformation)
        Return objInformation.GetCustomerBudget(aLogin.Username, aLogin.Password)
    End Function

    ''' <summary>
    ''' Sends the InnerXml of aBudgetList, meaning the markup of its children without the outer
    ''' element, as a string to the service's CreateInvoice call. A Nothing list throws before any
    ''' request is made.
    ''' </summary>
    Public Function CreateBudget(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aBudgetList As XmlElement) As XmlElement
        Dim objInformation As ClientTerminal.WebServiceCustomerInformation.WebServiceCustomerInformation
        objInformation = New ClientTerminal.WebServiceCustomerInformation.WebServiceCustomerInformation
        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Kundeninformation)
        Return objInformation.CreateInvoice(aLogin.Username, aLogin.Password, aBudgetList.InnerXml)
    End Function

    ''' <summary>
    ''' Pass-through to GetSchriftverkehr with the type and date range; the reply is returned
    ''' unparsed.
    ''' </summary>
    Public Function GetSchriftverkehr(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aSchrifttypid As Common.Enumeration.Schrifttyp, ByVal aDatumVon As Date, ByVal aDatumBis As Date) As XmlElement
        Dim objInformation As New ClientTerminal.WebServiceCustomerInformation.WebServiceCustomerInformation
        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Kundeninformation)
        Return objInformation.GetSchriftverkehr(aLogin.Username, aLogin.Password, aSchrifttypid, aDatumVon, aDatumBis)
    End Function
#End Region

End Class

End Namespace
