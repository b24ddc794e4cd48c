' Windows form for entering a new partner or editing an existing one, chosen by the partner id
' passed to the constructor. Loading the form runs PrepareGui. It sets texts and icons, builds the
' invoice-dispatch list and marks required fields. It then either clears the inputs or pulls the
' partner into them through the shared clsC object. Save-and-close copies the fields back into
' that same object, writes it with SetCustomerByCustomerId and closes only on success, while the
' numbered navigation buttons switch tab pages from a from-to pair kept in each button's Tag.
#Region "Namespaces"

Imports ClientTerminal.Schnittstelle.WebService.AppService.Partner
Imports ClientTerminal.AppService.JobService
Imports ClientTerminal.Schnittstelle.WebService.AppService.Login

#End Region

Public Class frmPartnerNeu

#Region "Declarations of class members"

    ''' <summary>
    ''' One partner object is shared by FillCurrentPartner and SavePartner. The load fills its
    ''' properties, and the save overwrites them from the controls before writing, so any property
    ''' the form does not assign is sent with whatever it held from the load.
    ''' </summary>
    Private clsC As New clsPartner
    Private mPartner As New Partner.clsPartner(pLogin)
    Private clsCompany As New Company.clsCompany(pLogin)
    Private clsSchrift As New Schrift.clsSchrift(pLogin)
    ''' <summary>
    ''' Helper used here only for button images and for marking required fields.
    ''' </summary>
    Private clsf As New Standard.Funktionen

    Private pLogin As clsLogin
    ''' <summary>
    ''' -1, the default, gives an empty form for a new partner, and a positive id loads that
    ''' partner. The save passes this value unchanged, so a new partner is written with id -1.
    ''' </summary>
    Private mPartnerId As Integer = -1
    Private mOrderDt As DataTable

#End Region

#Region "Public clss constructors"

    Public Sub New(ByVal clsL As clsLogin _
    , Optional ByVal aPartnerId As Integer = -1)

        pLogin = clsL
        ' Field initializers run before this body, so the services get the caller's login here.
        mPartner = New Partner.clsPartner(pLogin)
        clsCompany = New Company.clsCompany(pLogin)
        clsSchrift = New Schrift.clsSchrift(pLogin)
        ' The id is only stored here. Nothing reads it until the Load event, which runs after
        ' InitializeComponent has created the controls.
        mPartnerId = aPartnerId

        ' Initialisieren der Komponente
        InitializeComponent()

    End Sub


#End Region

#Region "Form automations"

    ''' <summary>
    ''' Load fires after the constructor's InitializeComponent, so every control PrepareGui touches
    ''' already exists.
    ''' </summary>
    Private Sub frmPartnerNeu_Load(sender As Object, e As EventArgs) Handles Me.Load

        PrepareGui()

    End Sub

#End Region

#Region "GUI Functions"

    Private Sub PrepareGui()

        Me.Text = My.Resources.Forms.frmPartnerNeu_Titel
        Me.Icon = My.Resources.Images.AppconIcon
        mBtnClose.Text = My.Resources.Forms.Text_Schliessen
        mBtnSaveAndClose.Text = String.Format("{0} u. {1}", My.Resources.Forms.Text_Save, My.Resources.Forms.Text_Schliessen)

        'rechnungsversand: initialisierung liste
        Dim dt As New DataTable
        ' Columns added without a type hold strings, so the keys 1, 2 and 3 are stored as "1", "2"
        ' and "3". That is why FillCurrentPartner selects with CStr and SavePartner converts back
        ' with CInt.
        dt.Columns.Add("key")
        dt.Columns.Add("value")
        Dim drMail As DataRow = dt.NewRow
        drMail.Item(0) = 1
        drMail.Item(1) = "per Mail"
        dt.Rows.Add(drMail)
        drMail = Nothing
        Dim drPost As DataRow = dt.NewRow
        drPost.Item(0) = 2
        drPost.Item(1) = "per Post"
        dt.Rows.Add(drPost)
        drPost = Nothing
        Dim drFax As DataRow = dt.NewRow
        drFax.Item(0) = 3
        drFax.Item(1) = "per Fax"
        dt.Rows.Add(drFax)
        ' The list is bound before the fields are filled below, so the SelectedValue assignment in
        ' FillCurrentPartner has rows to match against.
        mCbRechnungsversand.DataSource = dt
        mCbRechnungsversand.ValueMember = "key"
        mCbRechnungsversand.DisplayMember = "value"

        'Maske
        Pflichtfelder()

        'Icons laden
        clsf.SetButtonImage(mBtnSaveAndClose, Common.Enumeration.ButtonImages.Save)
        clsf.SetButtonImage(mBtnClose, Common.Enumeration.ButtonImages.Leave)

        'Felder füllen
        If mPartnerId < 0 Then

            ClearAllItems()

        ElseIf mPartnerId > 0 Then

            ' Only ids above 0 load a partner. An id of exactly 0 matches neither branch and
            ' leaves the controls at their designer values.
            FillCurrentPartner()

        End If

    End Sub

    ''' <summary>
    ''' Puts every input into the blank state of a new partner, with the birthday set to today. Runs
    ''' for negative ids and as the fallback of FillCurrentPartner.
    ''' </summary>
    Private Sub ClearAllItems()

        mTxtKdnr.Text = String.Empty
        mTxtMatch1.Text = String.Empty
        mTxtMatch2.Text = String.Empty
        mTxtFremdnummer.Text = String.Empty
        mTxtFirma.Text = String.Empty
        mTxtKontaktname.Text = String.Empty
        mDtpGeburtstag.Value = Date.Today

        mTxtAdressline1.Text = String.Empty
        mTxtAdressline2.Text = String.Empty
        mTxtAdressline3.Text = String.Empty
        mTxtAdressline4.Text = String.Empty
        mTxtAdressline5.Text = String.Empty
        mTxtAdressline6.Text = String.Empty
        mTxtAdressline7.Text = String.Empty

        mTxtTelefon.Text = String.Empty
        mTxtFax.Text = String.Empty
        mTxtMobil.Text = String.Empty
        mTxtMail.Text = String.Empty

        mTxtBankbez.Text = String.Empty
        mTxtBankIban.Text = String.Empty
        mTxtBankBlz.Text = String.Empty
        mTxtBankKontonummer.Text = String.Empty
        mTxtBankkontoinhaber.Text = String.Empty

        ' The payment fields start at 0, since saving reads them as numbers.
        mTxtZahlungsziel.Text = "0"
        mTxtKreditlimit.Text = "0"
        mTxtSkonto.Text = "0"
        mTxtSkontotage.Text = "0"

        mTxtLoginUsername.Text = String.Empty
        mTxtLoginPassword.Text = String.Empty

        mChkNewsletter.Checked = False
        mTxtNewsletterAnrede.Text = String.Empty

        mRtbBemerkung.Text = String.Empty

    End Sub

    Private Sub FillCurrentPartner()

        ' From PrepareGui this method is reached only with a positive id. The check covers any
        ' other caller.
        If mPartnerId <= 0 Then
            ClearAllItems()
            Exit Sub
        End If

        'Wenn Parameter OK, dann Partner selektieren und füllen
        clsC.GetCustomerByCustomerId(pLogin, mPartnerId)

        mTxtAdressline1.Text = clsC.Kundenname
        mTxtKdnr.Text = clsC.Kundennummer
        mTxtMatch1.Text = clsC.Match1
        mTxtMatch2.Text = clsC.Match2
        mTxtFremdnummer.Text = clsC.Fremdnummer

        mTxtFirma.Text = clsC.Kundenname
        mTxtKontaktname.Text = clsC.Kundenname
        mDtpGeburtstag.Value = clsC.Geburtstag
        mTxtAdressline1.Text = clsC.Adressline1
        mTxtAdressline2.Text = clsC.Adressline2
        mTxtAdressline3.Text = clsC.Adressline3
        mTxtAdressline4.Text = clsC.Adressline4
        mTxtAdressline5.Text = clsC.Adressline5
        mTxtAdressline6.Text = clsC.Adressline6
        mTxtAdressline7.Text = clsC.Adressline7

        mTxtTelefon.Text = clsC.Telefon
        mTxtFax.Text = clsC.Fax
        mTxtMobil.Text = clsC.Mobil
        mTxtMail.Text = clsC.Email

        mTxtBankbez.Text = clsC.Bankbez
        mTxtBankIban.Text = clsC.BankIban
        mTxtBankBlz.Text = clsC.BankBlz
        mTxtBankKontonummer.Text = clsC.BankKontonummer
        mTxtBankkontoinhaber.Text = clsC.BankKontoinhaber

        mCbRechnungsversand.SelectedValue = CStr(clsC.RechnungsversandId)

        ' CStr formats in the current culture, the same culture CDbl and CInt use on save, so a
        ' shown value parses back to the same number.
        mTxtZahlungsziel.Text = CStr(clsC.Zahlungsziel)
        mTxtKreditlimit.Text = CStr(clsC.Kreditlimit)
        mTxtSkonto.Text = CStr(clsC.Skontoprozent)
        mTxtSkontotage.Text = CStr(clsC.Skontotage)
        mCbLiefersperre.Checked = clsC.Liefersperre

        mTxtLoginUsername.Text = clsC.LoginUsername
        mTxtLoginPassword.Text = clsC.LoginPassword

        mChkNewsletter.Checked = clsC.IsGetNewsletter
        mTxtNewsletterAnrede.Text = clsC.AnredeNewsletter
        mTxtAnredeKorrespondenz.Text = clsC.AnredeKorrespondenz

        mRtbBemerkung.Text = clsC.BemerkungIntern

    End Sub

    ''' <summary>
    ''' Marks the customer number, the first three address lines and the login name and password
    ''' with Controltyp.Pflicht through Funktionen.SetControltyp. The third argument is always
    ''' Nothing.
    ''' </summary>
    Private Sub Pflichtfelder()
        'Pflichtfelder: feldern, welche bestimmte Informationen halten müssen
        clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtKdnr, Nothing)

        clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtAdressline1, Nothing)
        clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtAdressline2, Nothing)
        clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtAdressline3, Nothing)

        clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtLoginUsername, Nothing)
        clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtLoginPassword, Nothing)

    End Sub

#End Region

#Region "DB-Functions"

    ''' <summary>
    ''' Copies each control onto clsC in roughly the order the load used, then lets clsC write
    ''' itself under mPartnerId. The Boolean from that write is this method's result.
    ''' </summary>
    Private Function SavePartner() As Boolean

        clsC.Kundenname = mTxtAdressline1.Text
        clsC.Kundennummer = mTxtKdnr.Text
        clsC.Match1 = mTxtMatch1.Text
        clsC.Match2 = mTxtMatch2.Text
        clsC.Fremdnummer = mTxtFremdnummer.Text

        clsC.Kundenname = mTxtFirma.Text
        clsC.Kundenname = mTxtKontaktname.Text
        clsC.Geburtstag = mDtpGeburtstag.Value
        clsC.Adressline1 = mTxtAdressline1.Text
        clsC.Adressline2 = mTxtAdressline2.Text
        clsC.Adressline3 = mTxtAdressline3.Text
        clsC.Adressline4 = mTxtAdressline4.Text
        clsC.Adressline5 = mTxtAdressline5.Text
        clsC.Adressline6 = mTxtAdressline6.Text
        clsC.Adressline7 = mTxtAdressline7.Text

        clsC.Telefon = mTxtTelefon.Text
        clsC.Fax = mTxtFax.Text
        clsC.Mobil = mTxtMobil.Text
        clsC.Email = mTxtMail.Text

        clsC.Bankbez = mTxtBankbez.Text
        clsC.BankIban = mTxtBankIban.Text
        clsC.BankBlz = mTxtBankBlz.Text
        clsC.BankKontonummer = mTxtBankKontonummer.Text
        clsC.BankKontoinhaber = mTxtBankkontoinhaber.Text

        ' CInt and CDbl throw InvalidCastException on empty or non-numeric text. The exception
        ' leaves this method before SetCustomerByCustomerId runs, and the caller reports the save
        ' as failed. Parsing uses the current culture.
        clsC.RechnungsversandId = CInt(mCbRechnungsversand.SelectedValue)
        clsC.Zahlungsziel = CDbl(mTxtZahlungsziel.Text)
        clsC.Kreditlimit = CDbl(mTxtKreditlimit.Text)
        clsC.Skontoprozent = CDbl(mTxtSkonto.Text)
        ' CInt of a string rounds a fractional entry instead of rejecting it, to even on .5, so
        ' under a comma culture "2,5" becomes 2 and "3,5" becomes 4.
        clsC.Skontotage = CInt(mTxtSkontotage.Text)
        clsC.Liefersperre = mCbLiefersperre.Checked

        clsC.LoginUsername = mTxtLoginUsername.Text
        clsC.LoginPassword = mTxtLoginPassword.Text

        clsC.IsGetNewsletter = mChkNewsletter.Checked
        clsC.AnredeNewsletter = mTxtNewsletterAnrede.Text
        clsC.AnredeKorrespondenz = mTxtAnredeKorrespondenz.Text

        clsC.BemerkungIntern = mRtbBemerkung.Text

        ' A new partner goes out with id -1 as stored. The returned flag decides whether the Click
        ' handler closes the form.
        Return clsC.SetCustomerByCustomerId(pLogin, mPartnerId)

    End Function

#End Region

#Region "Control events"

    Private Sub mBtnClose_Click(sender As Object, e As EventArgs) Handles mBtnClose.Click
        Me.Close()
    End Sub

    Private Sub mBtnSaveAndClose_Click(sender As Object, e As EventArgs) Handles mBtnSaveAndClose.Click

        ' On failure the form stays open with all entries intact, so the user can correct them and
        ' save again.
        Dim success As Boolean
        Try
            success = SavePartner()
        Catch ex As InvalidCastException
            ' A payment field left empty or not numeric counts as a failed save.
            success = False
        End Try
        If success = True Then
            MessageBox.Show("Der Partner ist erfolgreich gesichert.", "Speicherung erfolgreich", MessageBoxButtons.OK)
            Me.Close()
        Else
            MessageBox.Show("Der Partner konnte nicht erfolgreich gesichert werden.", "Speicherung nicht erfolgreich", MessageBoxButtons.OK)
        End If

    End Sub

    Private Sub mBtnSendMail_Click(sender As Object, e As EventArgs) Handles mBtnSendMail.Click
        MessageBox.Show("Eine Mail-Nachricht sollte hier gesendet werden können." _
                        & Environment.NewLine & "Die Funktion ist noch im Aufbau.", "Mailversand", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shared handler for all the navigation buttons. Each Tag holds "from-to", so "2-3" splits
    ''' into {"2","3"}, idTo becomes 3, and the third tab page is selected. Only the target half
    ''' moves the view.
    ''' </summary>
    Private Sub mBtnNav_Click(sender As Object, e As EventArgs) _
    Handles mBtnNav12.Click _
    , mBtnNav21.Click, mBtnNav23.Click _
    , mBtnNav32.Click, mBtnNav34.Click _
    , mBtnNav43.Click, mBtnNav45.Click _
    , mBtnNav54.Click, mBtnNav56.Click _
    , mBtnNav65.Click, mBtnNav67.Click _
    , mBtnNav76.Click, mBtnNav78.Click _
    , mBtnNav87.Click

        Dim btn As Button = TryCast(sender, Button)
        If btn Is Nothing = False Then

            Dim lTag As String = CStr(btn.Tag)

            Dim ids() As String = lTag.Split("-"c)
            ' A Tag without exactly one dash does nothing. A target that fails TryParse leaves
            ' idTo at 0, which SelectTabPage rejects.
            If ids.Length = 2 Then

                Dim idFrom As Integer
                Integer.TryParse(ids(0), idFrom)
                Dim idTo As Integer
                Integer.TryParse(ids(1), idTo)

                SelectTabPage(idTo)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Page ids are 1-based: the valid range is 1 to TabPages.Count and the index used is id - 1.
    ''' With 8 pages, id 8 selects index 7 and id 9 returns without change.
    ''' </summary>
    Private Sub SelectTabPage(aTabPageToId As Integer)

        If aTabPageToId < 1 Then
            Exit Sub
        ElseIf aTabPageToId > mTcPartner.TabPages.Count Then
            Exit Sub
        End If

        Dim tp = mTcPartner.TabPages(aTabPageToId - 1)
        ' Setting SelectedTab is what switches the visible page. Select and Show then act on the
        ' page that is now current.
        mTcPartner.SelectedTab = tp
        tp.Select()
        tp.Show()
        tp = Nothing

    End Sub

#End Region

End Class
