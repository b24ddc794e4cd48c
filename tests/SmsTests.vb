Imports System.IO
Imports System.Net
Imports System.Reflection
Imports ClientTerminal.AppService.JobService.Sms

''' <summary>
''' Die Aufgaben von frmSms: Absender- und Typliste, Zeichenzähler, Empfänger, Senden mit Status und
''' Kosten, SMS-Guthaben, Speichern und Öffnen des .ctmSms-Auftrags, und die Sperren des Sendens.
''' </summary>
Public Class SmsTests

#Region "Hilfen"

    ''' <summary>
    ''' Opens a shown frmSms for the default test login; the caller disposes it with Using.
    ''' </summary>
    Private Shared Function NeuesFormular() As frmSms
        Dim lForm As New frmSms(Testumgebung.Anmelden())
        lForm.Show()
        Return lForm
    End Function

    ''' <summary>Hinzufügen (oder mit aZeile Bearbeiten) über den Dialog frmSmsVersandHandyNummer.</summary>
    Private Shared Sub Empfaenger(ByVal aForm As frmSms, ByVal aNummer As String, Optional ByVal aZeile As Integer = -1)
        ' The first lambda fills the number dialog and confirms it. The second opens that dialog,
        ' either through Add or, when aZeile is 0 or more, by selecting that row and clicking
        ' Edit.
        Testumgebung.MitFormular(Of frmSmsVersandHandyNummer)(Sub(aDialog)
                                                                  aDialog.mTxtHandynummer.Text = aNummer
                                                                  aDialog.mBtnUebernehmen.PerformClick()
                                                              End Sub,
                                                              Sub()
                                                                  If aZeile < 0 Then
                                                                      aForm.mBtnHinzufuegen.PerformClick()
                                                                  Else
                                                                      aForm.mLvRecipients.Items(aZeile).Selected = True
                                                                      aForm.mBtnBearbeiten.PerformClick()
                                                                  End If
                                                              End Sub)
    End Sub

    ''' <summary>Schneidet die SOAP-Anfragen an den SMS-Dienst mit und reicht sie unverändert weiter.</summary>
    Private Class Mitschnitt
        Inherits WebRequest
        Implements IWebRequestCreate
        ''' <summary>
        ''' Shared by all instances, so it gathers every captured request body. Tests clear it
        ''' before the step they check.
        ''' </summary>
        Public Shared Anfragen As New List(Of String)
        ''' <summary>
        ''' Stops a second registration. RegisterPrefix returns False if the prefix is already
        ''' taken, and then the next call tries again.
        ''' </summary>
        Private Shared pAktiv As Boolean
        ''' <summary>
        ''' The real request; every overridden property forwards to it, since the base WebRequest
        ''' implements none of them.
        ''' </summary>
        Private mEcht As HttpWebRequest
        ''' <summary>
        ''' Collects the request body the caller writes, instead of sending it straight to the
        ''' network.
        ''' </summary>
        Private mPuffer As New MemoryStream

        Public Shared Sub Einschalten()
            If pAktiv Then Exit Sub
            Dim clsf As New ClientTerminal.Standard.Funktionen
            ' Registers this class for the SMS service address, so WebRequest.Create for that
            ' address goes through Anlegen. The instance given here only acts as a factory and has
            ' no real request.
            pAktiv = WebRequest.RegisterPrefix(clsf.SetWebServiceUrl(ClientTerminal.Common.Enumeration.WebService.SmsVersand), New Mitschnitt)
        End Sub
        Public Function Anlegen(ByVal aUri As Uri) As WebRequest Implements IWebRequestCreate.Create
            ' CreateDefault ignores registered prefixes, so the wrapped request is a normal HTTP
            ' request and does not come back here.
            Return New Mitschnitt With {.mEcht = CType(WebRequest.CreateDefault(aUri), HttpWebRequest)}
        End Function
        Public Overrides Property Method As String
            Get
                Return mEcht.Method
            End Get
            Set(ByVal value As String)
                mEcht.Method = value
            End Set
        End Property
        Public Overrides Property ContentType As String
            Get
                Return mEcht.ContentType
            End Get
            Set(ByVal value As String)
                mEcht.ContentType = value
            End Set
        End Property
        Public Overrides Property Headers As WebHeaderCollection
            Get
                Return mEcht.Headers
            End Get
            Set(ByVal value As WebHeaderCollection)
                mEcht.Headers = value
            End Set
        End Property
        Public Overrides Property Timeout As Integer
            Get
                Return mEcht.Timeout
            End Get
            Set(ByVal value As Integer)
                mEcht.Timeout = value
            End Set
        End Property
        Public Overrides Property Credentials As ICredentials
            Get
                Return mEcht.Credentials
            End Get
            Set(ByVal value As ICredentials)
                mEcht.Credentials = value
            End Set
        End Property
        Public Overrides Property PreAuthenticate As Boolean
            Get
                Return mEcht.PreAuthenticate
            End Get
            Set(ByVal value As Boolean)
                mEcht.PreAuthenticate = value
            End Set
        End Property
        Public Overrides Property ConnectionGroupName As String
            Get
                Return mEcht.ConnectionGroupName
            End Get
            Set(ByVal value As String)
                mEcht.ConnectionGroupName = value
            End Set
        End Property
        ''' <summary>
        ''' Read-only because the address is fixed when the real request is created.
        ''' </summary>
        Public Overrides ReadOnly Property RequestUri As Uri
            Get
                Return mEcht.RequestUri
            End Get
        End Property
        Public Overrides Function GetRequestStream() As Stream
            ' Returns the buffer, so the whole body stays in memory until GetResponse.
            ' MemoryStream.ToArray still works after the caller closes the stream.
            Return mPuffer
        End Function
        Public Overrides Function GetResponse() As WebResponse
            ' The body is stored as UTF-8 text, then copied to the real request.
            Dim lBytes() As Byte = mPuffer.ToArray()
            Anfragen.Add(Text.Encoding.UTF8.GetString(lBytes))
            ' The real request stream is closed by Using before GetResponse, so the complete body
            ' is sent first. The response is returned unchanged.
            Using lStrom As Stream = mEcht.GetRequestStream()
                lStrom.Write(lBytes, 0, lBytes.Length)
            End Using
            Return mEcht.GetResponse()
        End Function
    End Class

#End Region

    <Fact>
    Public Sub Absender_und_Smstyp_kommen_vom_Dienst()
        Using lForm As frmSms = NeuesFormular()
            ' The sender list is bound to a DataTable; the first row must be preselected.
            Dim lAbsender As DataTable = lForm.mCbAbsender.DataSource
            Assert.True(lAbsender.Rows.Count > 0)
            Assert.Equal(lAbsender.Rows(0)("nummer"), lForm.mCbAbsender.SelectedValue)
            Dim lTypen As DataTable = lForm.mCbSmstyp.DataSource
            ' The type list must offer exactly the values "1" and "2", in that order.
            Assert.Equal({"1", "2"}, lTypen.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("value"))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Zeichenzaehler_zaehlt_gegen_160()
        Using lForm As frmSms = NeuesFormular()
            ' 25 characters out of the 160 allowed leave 135, the number the counter label shows.
            lForm.mTxtMessagebox.Text = New String("x"c, 25)
            Assert.Equal(String.Format(ClientTerminal.My.Resources.Forms.Text_AnzahlZeichen, 135), lForm.mLblAnzahlZeichen.Text)
            Assert.Equal(160, lForm.mTxtMessagebox.MaxLength)
        End Using
    End Sub

    <Fact>
    Public Sub Empfaenger_hinzufuegen_bearbeiten_entfernen()
        Using lForm As frmSms = NeuesFormular()
            Empfaenger(lForm, "+491511111111")
            Empfaenger(lForm, "+491722222222")
            Assert.Equal(String.Format(ClientTerminal.My.Resources.Forms.frmSms_EmpfaengerInfo, "2", "Empfänger"), lForm.mLblReportInfo.Text)

            ' Editing row 0 replaces that number in place, so the order of the recipients is kept.
            Empfaenger(lForm, "+491733333333", 0)
            Assert.Equal({"+491733333333", "+491722222222"}, lForm.mLvRecipients.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())

            lForm.mLvRecipients.Items(1).Selected = True
            ' Removal asks for confirmation, which is answered with Yes.
            Testumgebung.MitDialogen(Sub() lForm.mBtnEntfernen.PerformClick(), DialogResult.Yes)
            Assert.Equal("+491733333333", lForm.mLvRecipients.Items.Cast(Of ListViewItem).Single().SubItems(1).Text)
            Assert.Equal(String.Format(ClientTerminal.My.Resources.Forms.frmSms_EmpfaengerInfo, "1", "Empfänger"), lForm.mLblReportInfo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Senden_mit_Absender_und_Typ_zeigt_Status_und_Kosten_und_bucht_SMS_Guthaben_ab()
        ' Switched on before the form is created so the form's service calls pass through
        ' Mitschnitt.
        Mitschnitt.Einschalten()
        Using lForm As frmSms = NeuesFormular()
            Dim lLogin = Testumgebung.Anmelden()
            ' The SMS budget is read in cents; the costs below are in euros.
            Dim lVorher As Double = New clsSMS(lLogin).GetCurrentBudget(lLogin)
            lForm.mCbAbsender.SelectedIndex = lForm.mCbAbsender.Items.Count - 1
            lForm.mCbSmstyp.SelectedValue = "2"
            lForm.mTxtMessagebox.Text = "Termin morgen 10 Uhr"
            Empfaenger(lForm, "+491511111111")
            Empfaenger(lForm, "+491722222222")
            Assert.True(lForm.mBtnSenden.Enabled)

            ' Cleared just before sending. Single then proves that both recipients went out in one
            ' request.
            Mitschnitt.Anfragen.Clear()
            lForm.mBtnSenden.PerformClick()

            ' The chosen sender and type must appear in the SOAP body that was actually sent.
            Assert.Contains(String.Format("<FromName>{0}</FromName>", lForm.mCbAbsender.SelectedValue), Mitschnitt.Anfragen.Single())
            Assert.Contains("<SmsType>2</SmsType>", Mitschnitt.Anfragen.Single())
            Dim lKosten As Double = 0
            For Each lZeile As ListViewItem In lForm.mLvRecipients.Items
                Assert.Equal("SMS angenommen", lZeile.SubItems(3).Text)
                Assert.Equal(Drawing.Color.DarkGreen, lZeile.ForeColor)
                ' Strips the " EUR" suffix and parses the cost in the current culture.
                lKosten += CDbl(lZeile.SubItems(2).Text.Replace(" EUR", ""))
            Next
            Assert.True(lKosten > 0)
            ' The budget is in cents. If the rows cost 0,18 EUR in total, the budget must drop by
            ' 18, compared to 6 decimal places.
            Assert.Equal(lVorher - lKosten * 100, New clsSMS(lLogin).GetCurrentBudget(lLogin), 6)
            ' The label shows the new budget in euros: cents times 0.01, with two decimals.
            Assert.Contains(String.Format(ClientTerminal.My.Resources.Forms.Text_Euroformat, ((lVorher - lKosten * 100) * 0.01).ToString("N2")), lForm.mLblGuthaben.Text)
            ' The form's order object is read from a private field; every order in it must carry
            ' the message text.
            Dim lAuftrag As clsSMS = GetType(frmSms).GetField("clsSms", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(lForm)
            Assert.All(lAuftrag.SmsOrder, Sub(s) Assert.Equal("Termin morgen 10 Uhr", s.Messagebody))
        End Using
    End Sub

    <Fact>
    Public Sub Gespeicherter_Auftrag_laedt_mit_Absender_Typ_Text_und_Empfaengern()
        ' A unique temp path with the .ctmSms extension avoids clashes between runs.
        Dim lPfad As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ctmSms")
        Try
            Using lForm As frmSms = NeuesFormular()
                lForm.mCbAbsender.SelectedIndex = lForm.mCbAbsender.Items.Count - 1
                lForm.mCbSmstyp.SelectedValue = "2"
                lForm.mTxtMessagebox.Text = "Bitte zurückrufen"
                Empfaenger(lForm, "+491511111111")
                Empfaenger(lForm, "+491722222222")
                ' The save dialog gets lPfad through Testumgebung.MitDatei; the only message must
                ' be the success notice.
                Assert.Equal({"SMS-Auftrag erfolgreich gespeichert."}, Testumgebung.MitDatei(lForm.mSaveFileDialog, lPfad, Sub() lForm.mBtnSave.PerformClick()))
            End Using

            Using lForm As frmSms = NeuesFormular()
                Testumgebung.MitDatei(lForm.mOpenFileDialog, lPfad, Sub() lForm.mBtnOeffnen.PerformClick())
                ' After loading, the last sender is selected again, as when the order was saved.
                Assert.Equal(lForm.mCbAbsender.Items.Count - 1, lForm.mCbAbsender.SelectedIndex)
                Assert.Equal("2", lForm.mCbSmstyp.SelectedValue)
                Assert.Equal("Bitte zurückrufen", lForm.mTxtMessagebox.Text)
                Assert.Equal({"+491511111111", "+491722222222"}, lForm.mLvRecipients.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray())
                Assert.Equal(String.Format(ClientTerminal.My.Resources.Forms.frmSms_EmpfaengerInfo, "2", "Empfänger"), lForm.mLblReportInfo.Text)
            End Using
        Finally
            ' Deleted in Finally so the temp file goes away even if an assertion fails.
            File.Delete(lPfad)
        End Try
    End Sub

    ''' <summary>Ohne Empfänger, Text oder Absender oder mit Guthaben nicht über MinBudget bleibt Senden gesperrt.</summary>
    <Fact>
    Public Sub Senden_gesperrt_ohne_Empfaenger_Text_Absender_oder_Guthaben()
        Using lForm As frmSms = NeuesFormular()
            ' The private balance field is set by reflection, so the test does not depend on the
            ' real SMS budget.
            Dim lGuthabenFeld = GetType(frmSms).GetField("mCurrentBudget", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim lMinimum As Double = New clsSMS(Nothing).MinBudget
            ' One above the minimum, so only the other conditions can block sending.
            lGuthabenFeld.SetValue(lForm, lMinimum + 1)
            lForm.mTxtMessagebox.Text = "Hallo"
            Assert.False(lForm.mBtnSenden.Enabled) ' kein Empfänger
            ' Saving an incomplete order shows two resource texts joined by a newline.
            Assert.Equal({String.Format("{1}{0}{2}", Environment.NewLine, ClientTerminal.My.Resources.Messages.SmsAuftragVervollstaendigen_MsgText, ClientTerminal.My.Resources.Messages.JobErneutStarten_MsgText)},
                         Testumgebung.MitDialogen(Sub() lForm.mBtnSave.PerformClick()))

            Empfaenger(lForm, "+491511111111")
            Assert.True(lForm.mBtnSenden.Enabled)

            lForm.mTxtMessagebox.Text = ""
            Assert.False(lForm.mBtnSenden.Enabled) ' kein Text

            lForm.mCbAbsender.SelectedIndex = -1
            ' Setting a field by reflection raises no event. Changing the text afterwards makes
            ' the form check the send button again.
            lForm.mTxtMessagebox.Text = "Hallo"
            Assert.False(lForm.mBtnSenden.Enabled) ' kein Absender

            lForm.mCbAbsender.SelectedIndex = 0
            ' A balance exactly at the minimum must still block sending; it has to be higher than
            ' MinBudget.
            lGuthabenFeld.SetValue(lForm, lMinimum)
            lForm.mTxtMessagebox.Text = "Hallo!"
            Assert.False(lForm.mBtnSenden.Enabled) ' Guthaben nicht über dem Minimum
        End Using
    End Sub

End Class
