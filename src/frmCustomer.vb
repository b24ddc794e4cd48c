' A Windows Forms dialog that loads the logged-in customer's data into text boxes when it opens,
' lets the user edit address, contact and newsletter fields, and sends the edited values to a
' customer-information web service. The login given to the constructor is used twice: by the
' partner object to fetch the data on Load, and as the username and password on update. Required
' fields are marked through Funktionen.SetControltyp, and the newsletter salutation becomes
' required only while the newsletter box is checked. SetSeriennummer shows the license status and
' enables or disables the activation button, after load and after an activation attempt. F1 and
' the title-bar help button lead to the same help page.
Imports System.ComponentModel
Imports ClientTerminal.Schnittstelle.WebService.AppService
Imports ClientTerminal.Standard
Imports System.Xml
Imports System.Data


Public Class frmCustomer

#Region "Declarations"
    ''' <summary>
    ''' Holds the customer data fetched in PrepareGui. The activation handler reuses this same
    ''' instance, writing form values back into it before calling Aktivieren.
    ''' </summary>
    Dim clsC As New Schnittstelle.WebService.AppService.Partner.clsPartner
    Dim clsf As New Standard.Funktionen
    ''' <summary>
    ''' Set by the constructor and read later, on Load and on update, so the form cannot fetch or
    ''' save data without a login.
    ''' </summary>
    Dim pLogin As Schnittstelle.WebService.AppService.Login.clsLogin


#End Region

#Region "Events"
    Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin)
        ' Stored before InitializeComponent so it is already in place when the Load event later
        ' runs PrepareGui.
        pLogin = clsL
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub StartHelper()
        ' Both the F1 key and the help button route here, so they open the same customer-data help
        ' page.
        Dim clsHelp = New Standard.Helper(Common.Enumeration.HelpPage.Kundendaten)

    End Sub
    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only F1 is acted on; any other key is ignored by this handler.
        Select Case e.KeyCode
            Case Keys.F1
                StartHelper()
        End Select
    End Sub
    Private Sub frmCustomer_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.HelpButtonClicked

        StartHelper()

    End Sub
    Private Sub frmCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PrepareGui()

    End Sub
#End Region
    ''' <summary>
    ''' Runs on Load. Captions and images are set first, then required fields are marked, then data
    ''' is fetched and shown, and finally the status display is updated.
    ''' </summary>
    Private Sub PrepareGui()
        Me.Icon = My.Resources.Images.AppconIcon
        Me.Text = My.Resources.Forms.frmCustomer_Title
        mGrbKundendaten.Text = My.Resources.Forms.frmCustomer_GrpKundendaten
        mGrpbSeriennummer.Text = My.Resources.Forms.frmCustomer_GrpSeriennummer
        mLblKdnr.Text = My.Resources.Forms.frmcustomer_Kundennummer
        mLblAnschrift.Text = My.Resources.Forms.frmCustomer_Anschrift
        mLblTelefon.Text = My.Resources.Forms.frmCustomer_Telefon
        mLblFax.Text = My.Resources.Forms.frmCustomer_Fax
        mLblMail.Text = My.Resources.Forms.frmCustomer_Mail
        mLblSeriennummer.Text = My.Resources.Forms.frmCustomer_Seriennummer

        mBtnCustomerUpdate.Text = My.Resources.Forms.Text_Aktualisieren
        mBtnAktivieren.Text = My.Resources.Forms.Text_Aktivieren
        mbtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
        mChkNewsletter.Text = My.Resources.Forms.Text_NewsletterOption
        mLblNewsletterAnrede.Text = My.Resources.Forms.frmCustomer_NewsletterAnrede

        clsf.SetButtonImage(mbtnSchliessen, Common.Enumeration.ButtonImages.Leave)
        clsf.SetButtonImage(mBtnAktivieren, Common.Enumeration.ButtonImages.Send)
        clsf.SetButtonImage(mBtnCustomerUpdate, Common.Enumeration.ButtonImages.Save)

        ' These four controls are the same ones tested in mBtnCustomerUpdate_Click, so a change to
        ' the required set must be made in both places. Only the mail field passes a label to be
        ' marked as well.
        clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtAdressline1, Nothing)
        clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtAdressline2, Nothing)
        clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtAdressline3, Nothing)
        clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtMail, mLblMail)
        ' Fills the clsC properties from the service. It must come before the reads below, or they
        ' would show whatever clsC held before the call.
        clsC.GetCustomer(pLogin)
        mTxtKdnr.Text = clsC.Kundennummer
        mTxtAdressline1.Text = clsC.Kundenname
        mTxtAdressline1.Text = clsC.Adressline1
        mTxtAdressline2.Text = clsC.Adressline2
        mTxtAdressline3.Text = clsC.Adressline3
        mTxtAdressline4.Text = clsC.Adressline4
        mTxtAdressline5.Text = clsC.Adressline5
        mTxtAdressline6.Text = clsC.Adressline6
        mTxtAdressline7.Text = clsC.Adressline7
        mChkNewsletter.Checked = clsC.IsGetNewsletter
        mTxtNewsletterAnrede.Text = clsC.AnredeNewsletter
        mTxtTelefon.Text = clsC.Telefon
        mTxtFax.Text = clsC.Fax
        mTxtMail.Text = clsC.Email
        mTxtSeriennummer.Text = clsC.Seriennummer
        ' An active customer gets the green "valid" text and a disabled activation button.
        SetSeriennummer(clsC.IsAktivkunde)
        ' Sets the salutation's required state to match the newsletter value just loaded.
        SetNewsletterBox()


    End Sub

    Private Sub mChkNewsletter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mChkNewsletter.CheckedChanged
        SetNewsletterBox()
    End Sub

    Private Sub mbtnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mbtnSchliessen.Click
        Me.Close()
    End Sub
    Private Sub mBtnAktivieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        clsC.Kundennummer = mTxtKdnr.Text
        clsC.Kundenname = mTxtAdressline1.Text
        clsC.Telefon = mTxtTelefon.Text
        clsC.Fax = mTxtFax.Text
        clsC.Email = mTxtMail.Text
        clsC.Seriennummer = mTxtSeriennummer.Text
        ' The returned flag drives the status display in the same way IsAktivkunde does on load.
        Dim bool As Boolean = clsC.Aktivieren()
        SetSeriennummer(bool)


    End Sub
    Private Sub mBtnCustomerUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnCustomerUpdate.Click
        Dim iPflichtfelder As Integer = 0
        If mTxtAdressline1.Text.Length > 0 AndAlso mTxtAdressline2.Text.Length > 0 AndAlso mTxtAdressline3.Text.Length > 0 AndAlso mTxtMail.Text.Length > 0 Then
            iPflichtfelder = 0
        Else
            iPflichtfelder = 1

        End If
        Dim iIsNewsletter As Integer = 0
        ' The salutation is checked only when the newsletter is wanted. For example, a checked box
        ' with an empty salutation gives 1, and an unchecked box gives 0 whatever the text.
        If mChkNewsletter.Checked AndAlso mTxtNewsletterAnrede.Text.Length = 0 Then
            iIsNewsletter = 1
        End If


        ' Or is bitwise on the integers, and a nonzero result counts as True. So 0 Or 1 shows the
        ' warning, and only 0 Or 0 goes on to send.
        If iPflichtfelder Or iIsNewsletter Then
            MessageBox.Show(String.Format("Bitte überprüfen Sie alle Pflichtfelder und{0}versuchen Sie es dann erneut.", Environment.NewLine), _
                            "Bitte überprüfen", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
        Else
            Dim wsCun As New WebServiceCustomerInformation.WebServiceCustomerInformation()
            ' The endpoint URL comes from Funktionen for the Kundeninformation service and
            ' replaces the proxy's default.
            wsCun.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Kundeninformation)

            ' A two-column key/value table with one row per field, sent as XML under a "root"
            ' element. The lowercase keys are the names the service receives. The columns are
            ' added by name only, so they hold strings.
            Dim etCustomer As New DataTable
            With etCustomer.Columns
                .Add("key")
                .Add("value")
            End With
            Dim rowTmp As DataRow
            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "adressline1"
            rowTmp.Item("value") = mTxtAdressline1.Text
            etCustomer.Rows.Add(rowTmp)
            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "adressline2"
            rowTmp.Item("value") = mTxtAdressline2.Text
            etCustomer.Rows.Add(rowTmp)
            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "adressline3"
            rowTmp.Item("value") = mTxtAdressline3.Text
            etCustomer.Rows.Add(rowTmp)
            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "adressline4"
            rowTmp.Item("value") = mTxtAdressline4.Text
            etCustomer.Rows.Add(rowTmp)
            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "adressline5"
            rowTmp.Item("value") = mTxtAdressline5.Text
            etCustomer.Rows.Add(rowTmp)
            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "adressline6"
            rowTmp.Item("value") = mTxtAdressline6.Text
            etCustomer.Rows.Add(rowTmp)
            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "adressline7"
            rowTmp.Item("value") = mTxtAdressline7.Text
            etCustomer.Rows.Add(rowTmp)

            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "telefon"
            rowTmp.Item("value") = mTxtTelefon.Text
            etCustomer.Rows.Add(rowTmp)


            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "fax"
            rowTmp.Item("value") = mTxtFax.Text
            etCustomer.Rows.Add(rowTmp)

            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "email"
            rowTmp.Item("value") = mTxtMail.Text
            etCustomer.Rows.Add(rowTmp)

            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "isgetnewsletter"
            ' The 1 or 0 from IIf is stored in the string column, so the value becomes "1" or "0".
            rowTmp.Item("value") = IIf(mChkNewsletter.Checked, 1, 0)
            etCustomer.Rows.Add(rowTmp)


            rowTmp = etCustomer.NewRow
            rowTmp.Item("key") = "anredenewsletter"
            rowTmp.Item("value") = mTxtNewsletterAnrede.Text
            etCustomer.Rows.Add(rowTmp)

            ' The login credentials travel with each update, and the reply comes back as an
            ' XmlElement.
            Dim UpdateXML As XmlElement = wsCun.CustomerAdressUpdate(pLogin.Username, pLogin.Password, clsf.DataTable2XML(etCustomer, "root"))
            Dim strUpdate As String = String.Empty
            ' Each child node overwrites strUpdate, so only the Update attribute of the last child
            ' counts. A reply with no children leaves strUpdate empty.
            For Each nodeTmp As XmlNode In UpdateXML
                strUpdate = nodeTmp.Attributes.GetNamedItem("Update").InnerText
            Next
            ' Only the exact string "1" counts as success. Any other value, including an empty
            ' string, shows the internal-error message.
            Select Case strUpdate
                Case "1"
                    MessageBox.Show("Vielen Dank für die Aktualisierung Ihrer Kundendaten.", _
                                    "Erfolgreich aktualisiert", _
                                       MessageBoxButtons.OK, _
                                       MessageBoxIcon.Information)
                Case Else
                    MessageBox.Show(String.Format("Sorry, während des Aktualisierens ist ein interner Fehler aufgetreten.{0}Bitte versuchen Sie es später erneut.", Environment.NewLine), _
                                 "Interner Fehler aufgetreten", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation)
            End Select

        End If

    End Sub
    ''' <summary>
    ''' True gives green "valid" text and disables activation. False gives red text and enables it,
    ''' so the button is usable only while the license is not valid.
    ''' </summary>
    Private Sub SetSeriennummer(ByVal aBool As Boolean)
        With mLblActivationStatus
            Select Case aBool
                Case True
                    .Text = "Ihre Lizenz ist zurzeit gültig."
                    .ForeColor = Color.Green
                Case False
                    .Text = "Die Lizenz ist zurzeit nicht gültig."
                    .ForeColor = Color.Red
            End Select
        End With
        mBtnAktivieren.Enabled = Not aBool
    End Sub

    ''' <summary>
    ''' Switches the salutation box between required and normal marking. It runs on load and on
    ''' every checkbox change, which matches the salutation check in the update handler.
    ''' </summary>
    Private Sub SetNewsletterBox()
        Select Case mChkNewsletter.Checked
            Case True
                clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtNewsletterAnrede, mLblNewsletterAnrede)
            Case False
                clsf.SetControltyp(Common.Enumeration.Controltyp.Normal, mTxtNewsletterAnrede, mLblNewsletterAnrede)
        End Select
    End Sub


End Class
