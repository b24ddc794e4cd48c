Imports System.IO
Imports System.Reflection
Imports ClientTerminal.Common.Enumeration
Imports ClientTerminal.Schnittstelle.WebService.AppService.Login

''' <summary>
''' Die Aufgaben des Kunden: Anmeldung (frmLogin), Start und Menüs des Hauptfensters (MDIMaster),
''' Kundeninfo, Guthaben aufstocken, Auftragshistorie mit Export, Schriftverkehr, Update im Web,
''' Online-Hilfe und F1, Info und Buch bestellen.
''' </summary>
Public Class KundeTests

#Region "Hilfen"

    ''' <summary>
    ''' xUnit creates a new instance of the class for every test method, so this constructor makes
    ''' sure the test server is ready before each test runs, not once per class.
    ''' </summary>
    Sub New()
        Testumgebung.StelleServerBereit()
    End Sub

    ''' <summary>Lässt die Nachrichtenschleife laufen (Shown-Ereignisse kommen nachgereicht).</summary>
    Friend Shared Sub Pumpen()
        ' Five rounds of DoEvents with a 20 ms pause give queued messages about 100 ms to run.
        ' Forms that load their data in a Shown handler need this before their controls can be
        ' checked.
        For i As Integer = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>Zeigt das Hauptfenster wie frmLogin; aTexte erhält die MessageBoxen seines Starts.</summary>
    Friend Shared Function Hauptfenster(ByVal aLogin As clsLogin, Optional ByRef aTexte As List(Of String) = Nothing) As MDIMaster
        ' The login object is passed straight into MDIMaster, the same object frmLogin would use.
        ' The login checks are therefore skipped, but everything the window does on start still
        ' runs.
        Dim lMaster As New MDIMaster(aLogin)
        ' Show and the message pump run inside Testumgebung.MitDialogen, so any message box raised
        ' while the window starts is captured in the returned list. That list replaces the
        ' caller's ByRef argument, even when the caller passed Nothing or left it out.
        aTexte = Testumgebung.MitDialogen(Sub()
                                              lMaster.Show()
                                              Pumpen()
                                          End Sub)
        Return lMaster
    End Function

    ''' <summary>Bestellt aCent Cent Briefguthaben (wie frmOrder) und gibt die Zeile der Bestellung zurück (invoiceguid, invoicenummer).</summary>
    Friend Shared Function Aufstocken(ByVal aLogin As clsLogin, ByVal aCent As Integer) As DataRow
        ' GetAllBudget and CreateBudget work on the same table shape. The row that gets a
        ' GrowBudget value is the order that CreateBudget places.
        Dim lPartner As New ClientTerminal.AppService.JobService.Partner.clsPartner(aLogin)
        Dim lListe As DataTable = lPartner.GetAllBudget(aLogin)
        ' Only the first row receives an amount; the other rows keep what the server returned.
        ' VB's "/" divides as Double, so 1000 cents becomes 10.0 and 1 cent becomes 0.01.
        lListe.Rows(0)("GrowBudget") = aCent / 100
        Return lPartner.CreateBudget(aLogin, lListe).Rows(0)
    End Function

    ''' <summary>
    ''' Reads CurrentBudget from the same first row that Aufstocken raises, so tests can compare the
    ''' balance before and after a top-up.
    ''' </summary>
    Private Shared Function Briefguthaben(ByVal aLogin As clsLogin) As Double
        Return CDbl(New ClientTerminal.AppService.JobService.Partner.clsPartner(aLogin).GetAllBudget(aLogin).Rows(0)("CurrentBudget"))
    End Function

    ''' <summary>Das jüngste PDF, das clsSchrift.DownloadInvoice neben der Anwendung abgelegt hat.</summary>
    Private Shared Function NeuestesPdf() As String
        ' The Invoices folder sits next to the MDIMaster assembly. GetFiles throws if the folder
        ' does not exist yet.
        Dim lOrdner As String = Path.Combine(Path.GetDirectoryName(GetType(MDIMaster).Assembly.Location), "Invoices")
        ' Picks the newest file by UTC write time. Last throws when the folder holds no PDF, so a
        ' missing download fails the test here.
        Return New DirectoryInfo(lOrdner).GetFiles("*.pdf").OrderBy(Function(f) f.LastWriteTimeUtc).Last().FullName
    End Function

    ''' <summary>Die Adresse, die frmHelper seinem WebBrowser gibt.</summary>
    Private Shared Function Hilfeadresse(ByVal aHelper As frmHelper) As String
        ' The requested topic is read from a private field by reflection. If that field is
        ' renamed, GetField returns Nothing and the call fails with a NullReferenceException.
        Dim lThema = CType(GetType(frmHelper).GetField("mRequestedHelpPageEnum", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(aHelper), HelpPage)
        ' The address is built by the same URL function the form uses, from the stored topic. The
        ' test therefore checks which topic was requested, not where the browser actually
        ' navigated.
        Return New ClientTerminal.Standard.Funktionen().GetWebServiceHelpUrl(lThema)
    End Function

#End Region

#Region "Anmeldung und Hauptfenster"

    <Fact>
    Public Sub Drei_Fehlversuche_beenden_die_Anmeldung()
        Dim lForm As New frmLogin
        lForm.Show()
        Dim lTexte As New List(Of String)
        ' Each pass types the same wrong credentials and collects the message boxes of one OK
        ' click. The three expected texts count up from 1 to 3.
        For i As Integer = 1 To 3
            lForm.mTxtUser.Text = "kunde"
            lForm.mTxtPassword.Text = "falsch"
            lTexte.AddRange(Testumgebung.MitDialogen(Sub() lForm.OK.PerformClick()))
            ' After the first and second failure the password box must be empty again. After the
            ' third failure the form is already gone, so its text is not checked.
            If i < 3 Then Assert.Equal(String.Empty, lForm.mTxtPassword.Text)
        Next
        Assert.Equal({"Ups, 1 von max. 3 Fehlversuchen." & Environment.NewLine & "Bitte erneut versuchen.",
                      "Ups, 2 von max. 3 Fehlversuchen." & Environment.NewLine & "Bitte erneut versuchen.",
                      "Ups, 3 von max. 3 Fehlversuchen." & Environment.NewLine & "Die Anwendung wird beendet."}, lTexte)
        ' The third failure must dispose the login form instead of just hiding it.
        Assert.True(lForm.IsDisposed)
    End Sub

    ''' <summary>Ein inaktiver Kunde kommt nicht durch die Anmeldung, und die Prüfung vor jedem Menü schließt das Hauptfenster.</summary>
    <Fact>
    Public Sub Inaktiver_Kunde_wird_abgewiesen()
        Dim lLogin As clsLogin = Testumgebung.Anmelden("inaktiv", "inaktiv123")
        Assert.False(lLogin.IsAktivkunde)
        ' Shows that the flag depends on the account: the default test login is active while the
        ' "inactive" one is not.
        Assert.True(Testumgebung.Anmelden().IsAktivkunde)

        ' The main window still opens for the inactive login. The rejection is only expected at
        ' the first menu command.
        Dim lMaster As MDIMaster = Hauptfenster(lLogin)
        Dim lTexte = Testumgebung.MitDialogen(Sub() lMaster.KundeninfoToolStripMenuItem.PerformClick())
        Assert.Equal({"Sie sind zurzeit nicht aktiviert." & Environment.NewLine & "Aus diesem Grunde wird die Anwendung beendet."}, lTexte)
        Assert.True(lMaster.IsDisposed)
        ' Besides closing the main window, the check must stop the requested customer form from
        ' opening at all.
        Assert.Empty(Application.OpenForms.OfType(Of frmCustomer))
    End Sub

    ''' <summary>
    ''' Der Start listet überfällige Bestellungen (Betrag mit zwei Nachkommastellen, Fälligkeit) und
    ''' bricht nach fünf mit "..." ab; bei gleicher Serverversion folgt keine Update-Frage.
    ''' </summary>
    <Fact>
    Public Sub Start_meldet_hoechstens_fuenf_ueberfaellige_Bestellungen()
        ' Ein Partner mit Zahlungsziel -1 Tag: jede Bestellung ist sofort überfällig.
        Dim lLogin As clsLogin = AdminTests.NeuerPartner("-1")
        ' Six top-ups of 10,00 € net give six overdue orders, one more than the start message may
        ' list.
        For i As Integer = 1 To 6
            Aufstocken(lLogin, 1000)
        Next

        Dim lTexte As List(Of String) = Nothing
        Using lMaster As MDIMaster = Hauptfenster(lLogin, lTexte)
            Assert.Single(lTexte)
            ' Splitting on NewLine and dropping empty parts leaves 7 lines: the heading, five
            ' orders and the "..." marker.
            Dim lZeilen As String() = lTexte(0).Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(7, lZeilen.Length)
            Assert.Equal("Bitte überweisen Sie noch Ihre überfälligen Bestellungen:", lZeilen(0))
            For i As Integer = 1 To 5
                ' 10,00 € net plus 19 % VAT gives 11,90 €. The date is yesterday, which matches a
                ' payment term of -1 day from today's order.
                Assert.EndsWith(" in Höhe von 11,90 € vom " & Today.AddDays(-1).ToString("dd.MM.yyyy"), lZeilen(i))
            Next
            Assert.Equal("...", lZeilen(6))
        End Using
    End Sub

    ''' <summary>"Buch bestellen" aus Menü und Symbolleiste, Symbolleiste aus- und einblenden, Beenden.</summary>
    <Fact>
    Public Sub Menues_des_Hauptfensters()
        Dim lMaster As MDIMaster = Hauptfenster(Testumgebung.Anmelden())
        ' The default test login is not an administrator, so the admin menu must not be available.
        Assert.False(lMaster.AdminToolStripMenuItem.Available)

        lMaster.BuchToolStripMenuItem.PerformClick()
        lMaster.mBuchToolStripShortCutItem.PerformClick()
        ' The menu item and the toolbar shortcut each open a new frmPrintBook instead of reusing
        ' the first one, giving two children.
        Assert.Equal(2, lMaster.MdiChildren.OfType(Of frmPrintBook).Count)
        Assert.Equal(FormWindowState.Maximized, lMaster.MdiChildren.Last().WindowState)

        ' The menu item toggles the toolbar; clicking it twice must restore visibility.
        lMaster.ToolBarToolStripMenuItem.PerformClick()
        Assert.False(lMaster.mToolStrip.Visible)
        lMaster.ToolBarToolStripMenuItem.PerformClick()
        Assert.True(lMaster.mToolStrip.Visible)

        lMaster.ExitToolStripMenuItem.PerformClick()
        Assert.True(lMaster.IsDisposed)
    End Sub

#End Region

#Region "Kundeninfo"

    ''' <summary>Die geänderte Anschrift steht beim nächsten Besuch wieder da; Newsletter ohne Anrede wird nicht gesendet.</summary>
    <Fact>
    Public Sub Kundeninfo_aktualisiert_die_Anschrift()
        Dim lLogin As clsLogin = Testumgebung.Anmelden()
        ' A random six-character suffix makes sure the new value differs from anything a previous
        ' run left behind.
        Dim lNeu As String = "Haus " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim lAlt As String
        Using lForm As New frmCustomer(lLogin)
            lForm.Show()
            ' 1001 is the customer number of the default test login.
            Assert.Equal("1001", lForm.mTxtKdnr.Text)
            lAlt = lForm.mTxtAdressline5.Text
            lForm.mTxtAdressline5.Text = lNeu
            ' The salutation is kept so it can be put back after the failed validation.
            Dim lAnrede As String = lForm.mTxtNewsletterAnrede.Text
            lForm.mChkNewsletter.Checked = True
            ' Ticking the newsletter while clearing its salutation must trip the mandatory-field
            ' check, and nothing is saved.
            lForm.mTxtNewsletterAnrede.Text = String.Empty
            Assert.Equal({"Bitte überprüfen Sie alle Pflichtfelder und" & Environment.NewLine & "versuchen Sie es dann erneut."},
                         Testumgebung.MitDialogen(Sub() lForm.mBtnCustomerUpdate.PerformClick()))
            lForm.mTxtNewsletterAnrede.Text = lAnrede
            Assert.Equal({"Vielen Dank für die Aktualisierung Ihrer Kundendaten."}, Testumgebung.MitDialogen(Sub() lForm.mBtnCustomerUpdate.PerformClick()))
        End Using
        ' A fresh form loads the data again, which proves the address was stored on the server and
        ' not only kept in the first form.
        Using lForm As New frmCustomer(lLogin)
            lForm.Show()
            Assert.Equal(lNeu, lForm.mTxtAdressline5.Text)
            ' Puts the old address back so repeated runs start from the same data. The message
            ' boxes of this save are not checked.
            lForm.mTxtAdressline5.Text = lAlt
            Testumgebung.MitDialogen(Sub() lForm.mBtnCustomerUpdate.PerformClick())
        End Using
    End Sub

#End Region

#Region "Guthaben aufstocken"

    ''' <summary>25,00 EUR für Briefe: Nachfrage, höheres Guthaben im neu geladenen Raster, Bestellung als PDF.</summary>
    <Fact>
    Public Sub Guthaben_aufstocken_erhoeht_das_Briefguthaben()
        Dim lLogin As clsLogin = Testumgebung.Anmelden()
        Using lForm As New frmOrder(lLogin)
            lForm.Show()
            ' The budget grid is filled only after the form is shown, so the message loop must run
            ' first.
            Pumpen()
            ' Column 2 holds the current balance and row 0 the letter service. The value is parsed
            ' in the current culture.
            Dim lVorher As Double = Double.Parse(CStr(lForm.mDgvBudget(2, 0).Value))
            ' Column 3 is the top-up amount, entered as German-formatted text.
            lForm.mDgvBudget(3, 0).Value = "25,00"
            ' CalculateGrid is called by name to recalculate the grid as the form does after an
            ' edit, since the value was set in code rather than typed.
            Testumgebung.Aufrufen(lForm, "CalculateGrid")
            ' DialogResult.Yes answers the confirmation question so the order goes through.
            Dim lTexte = Testumgebung.MitDialogen(Sub() lForm.mBtnOrder.PerformClick(), DialogResult.Yes)

            Assert.Equal({"Wollen Sie jetzt unwiderruflich ein Guthaben" & Environment.NewLine & "in Höhe von insgesamt 25,00 € hochladen?"}, lTexte)
            ' The reloaded balance must grow by exactly 25. For example, 10,00 before must show
            ' "35,00" afterwards.
            Assert.Equal((lVorher + 25).ToString("N2"), lForm.mDgvBudget(2, 0).Value)
            Assert.Equal("0,00", lForm.mDgvBudget(3, 0).Value)
            Assert.Equal("Dienstart", lForm.mDgvBudget.Columns(1).HeaderText)
            Assert.False(lForm.mDgvBudget.Columns(0).Visible)
            ' Adds up every row except the last. The last row must hold their total, formatted
            ' with two decimals.
            Dim lSumme As Double = Enumerable.Range(0, lForm.mDgvBudget.RowCount - 1).Sum(Function(i) Double.Parse(CStr(lForm.mDgvBudget(2, i).Value)))
            Assert.Equal(lSumme.ToString("N2"), lForm.mDgvBudget(2, lForm.mDgvBudget.RowCount - 1).Value)
            Assert.False(lForm.mBtnOrder.Enabled)
            Assert.True(lForm.mGroupBoxInvoiceInfo.Visible)
            Assert.StartsWith("%PDF", File.ReadAllText(NeuestesPdf()))
        End Using
    End Sub

    ''' <summary>Ein ungültiger Betrag bleibt in Bearbeitung und wird einmal gemeldet, ein anderer wieder; eine Zahl wird übernommen.</summary>
    <Fact>
    Public Sub Ungueltiger_Betrag_wird_einmal_gemeldet()
        Using lForm As New frmOrder(Testumgebung.Anmelden())
            lForm.Show()
            Pumpen()
            Dim lEingabe = Function(aText As String) As List(Of String)
                               ' Each input selects the top-up cell, starts editing with all text
                               ' selected, types the text and ends the edit. It returns the
                               ' message boxes that ending the edit raised.
                               lForm.mDgvBudget.CurrentCell = lForm.mDgvBudget(3, 0)
                               lForm.mDgvBudget.BeginEdit(True)
                               lForm.mDgvBudget.EditingControl.Text = aText
                               Return Testumgebung.MitDialogen(Sub() lForm.mDgvBudget.EndEdit())
                           End Function
            Dim lMeldung() As String = {"Bitte geben Sie einen gültigen Wert an."}
            Assert.Equal(lMeldung, lEingabe("abc"))
            ' The same invalid text a second time raises no message, so a value is reported only
            ' once.
            Assert.Empty(lEingabe("abc"))
            ' The invalid value is not accepted; the cell stays in edit mode.
            Assert.True(lForm.mDgvBudget.IsCurrentCellInEditMode)
            ' A different invalid text is reported again.
            Assert.Equal(lMeldung, lEingabe("zehn"))
            Assert.Empty(lEingabe("12,50"))
            Assert.Equal("12,50", lForm.mDgvBudget(3, 0).Value)
        End Using
    End Sub

    ''' <summary>Unter en-US liest das Raster das Guthaben (mit Cent) in dieser Kultur: es wird nicht hundertfach größer.</summary>
    <Fact>
    Public Sub Guthaben_gilt_in_der_Kultur_des_Rechners()
        Dim lLogin As clsLogin = Testumgebung.Anmelden()
        ' If the balance has no cent part, one cent is ordered so the value has decimals. For
        ' example, 35,00 becomes 35,01.
        If Math.Round(Briefguthaben(lLogin) Mod 1, 2) = 0 Then Aufstocken(lLogin, 1)
        ' The thread culture is saved first because it affects every later test on this thread.
        Dim lKultur As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            Using lForm As New frmOrder(lLogin)
                lForm.Show()
                Pumpen()
                ' Both sides are formatted under en-US. A balance misread in another culture would
                ' not match.
                Assert.Equal(Briefguthaben(lLogin).ToString("N2"), lForm.mDgvBudget(2, 0).Value)
            End Using
        Finally
            ' Restored in Finally so a failing assertion still leaves the original culture for the
            ' next test.
            Threading.Thread.CurrentThread.CurrentCulture = lKultur
        End Try
    End Sub

    <Fact>
    Public Sub Aufstockung_von_null_bestellt_nichts()
        Dim lLogin As clsLogin = Testumgebung.Anmelden()
        Using lForm As New frmOrder(lLogin)
            lForm.Show()
            Pumpen()
            ' With every top-up amount still zero, the order button stays disabled.
            Assert.False(lForm.mBtnOrder.Enabled)
        End Using
        Dim lPartner As New ClientTerminal.AppService.JobService.Partner.clsPartner(lLogin)
        Dim lVorher As Double = Briefguthaben(lLogin)
        ' Sending the budget table back unchanged, with no amount to add, must create no order
        ' row.
        Assert.Equal(0, lPartner.CreateBudget(lLogin, lPartner.GetAllBudget(lLogin)).Rows.Count)
        Assert.Equal(lVorher, Briefguthaben(lLogin))
    End Sub

#End Region

#Region "Auftragshistorie und Schriftverkehr"

    <Fact>
    Public Sub Auftragshistorie_zeigt_die_Aufstockung_und_filtert()
        Dim lLogin As clsLogin = Testumgebung.Anmelden()
        ' 2500 cents is 25,00 € net. With 19 % VAT that is 4,75 €, or 29,75 € gross, as checked
        ' below.
        Aufstocken(lLogin, 2500)
        Using lForm As New frmAuftragsHistorie(lLogin)
            lForm.Show()
            ' A lambda is used so the list is queried again after each filter change instead of
            ' reusing a snapshot.
            Dim lAufstockung = Function() lForm.mDlvwAuftragshistorie.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems(1).Text = "Guthabenaufstockung").ToList()
            ' The entry must be dated today, belong to the letter service, and show 25,00 € net
            ' and 29,75 € gross.
            Assert.Contains(lAufstockung(), Function(i) i.SubItems(0).Text.StartsWith(Today.ToString("dd.MM.yyyy")) AndAlso i.SubItems(2).Text = "Brief online senden" AndAlso
                                                        i.SubItems(3).Text = "25,00 €" AndAlso i.SubItems(5).Text = "29,75 €")

            ' Switching off the top-up filter removes the top-up rows.
            lForm.mCkOnlyGuthaben.Checked = False
            Assert.Empty(lAufstockung())
            ' Switching off the consumption filter as well leaves no rows at all.
            lForm.mCbOnlyGuthabenverbrauch.Checked = False
            Assert.Empty(lForm.mDlvwAuftragshistorie.Items)
        End Using
    End Sub

    ''' <summary>frmExport schlägt Excel vor; das Excel-Blatt (im Ersatz eine CSV in Dokumente) trägt die Spaltentitel und Beträge.</summary>
    <Fact>
    Public Sub Auftragshistorie_exportiert_nach_Excel()
        Dim lLogin As clsLogin = Testumgebung.Anmelden()
        Aufstocken(lLogin, 2500)
        ' The report file is expected in the user's Documents folder.
        Dim lOrdner As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Starting one second earlier allows for the file system's timestamp precision. Files
        ' older than this are ignored.
        Dim lStart As Date = Now.AddSeconds(-1)
        Dim lVorschlag As Object = Nothing
        Using lForm As New frmAuftragsHistorie(lLogin)
            lForm.Show()
            ' The first lambda handles the export dialog: it stores the suggested format, then
            ' exports and closes. The second lambda opens the dialog and asserts that no message
            ' box appears.
            Testumgebung.MitFormular(Of frmExport)(Sub(aExport)
                                                       lVorschlag = aExport.mcbExportFormat.SelectedValue
                                                       aExport.mBtnExportieren.PerformClick()
                                                       aExport.mBtnSchliessen.PerformClick()
                                                   End Sub, Sub() Assert.Empty(Testumgebung.MitDialogen(Sub() lForm.mBtnExportieren.PerformClick())))
        End Using

        ' SelectedValue is boxed, so the enum is converted to Integer for the comparison.
        Assert.Equal(CInt(Exporttyp.Excel), lVorschlag)
        Dim lDatei = New DirectoryInfo(lOrdner).GetFiles("Report vom *.csv").Where(Function(f) f.LastWriteTime >= lStart).OrderBy(Function(f) f.LastWriteTimeUtc).Last()
        Dim lZeilen As String() = File.ReadAllLines(lDatei.FullName)
        Assert.Equal("Auftragstermin;Auftragsart;Betrag Netto;MwSt;Betrag inkl. MwSt", lZeilen(0))
        ' In the CSV the net amount appears as 25 without decimals, while VAT and gross keep their
        ' cents.
        Assert.Contains(lZeilen, Function(z) z.EndsWith(";Brief online senden;25;4,75;29,75"))
    End Sub

    ''' <summary>Die neue Bestellung steht unbezahlt (farbig) in der Liste; Doppelklick lädt ihr PDF.</summary>
    <Fact>
    Public Sub Schriftverkehr_zeigt_die_Bestellung_und_laedt_ihr_PDF()
        Dim lLogin As clsLogin = Testumgebung.Anmelden()
        ' The order number comes from the row that CreateBudget returned for this top-up.
        Dim lNummer As String = CStr(Aufstocken(lLogin, 2500)("invoicenummer"))
        Using lForm As New frmSchriftverkehr(lLogin)
            lForm.Show()
            ' Single requires exactly one list row with this order number.
            Dim lZeile As ListViewItem = lForm.mLvOrder.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = lNummer)
            Assert.Equal({"25,00 €", "4,75 €", "29,75 €"}, {lZeile.SubItems(3).Text, lZeile.SubItems(4).Text, lZeile.SubItems(5).Text})
            ' Coral is the background that marks the new order as unpaid.
            Assert.Equal(Drawing.Color.Coral, lZeile.BackColor)

            lZeile.Selected = True
            ' ListView has no public way to simulate a double click, so the protected
            ' OnDoubleClick is called by name on the selected row.
            Testumgebung.Aufrufen(lForm.mLvOrder, "OnDoubleClick", EventArgs.Empty)
            Assert.True(lForm.mWebBrowserSchriftverkehr.Visible)
            ' The newest downloaded PDF is read as text and must contain the order number.
            Assert.Contains("Bestellung " & lNummer, File.ReadAllText(NeuestesPdf()))
        End Using
    End Sub

#End Region

#Region "Update, Hilfe, Info"

    ''' <summary>
    ''' Mit der eigenen Programmdatei auf dem Server (Vorgabe der Server-Konfiguration) zeigt das Update
    ''' beide Versionen gleich und bietet nichts an; der Download liefert diese Datei.
    ''' </summary>
    <Fact>
    Public Sub Update_vergleicht_die_Versionen_und_laedt_die_Serverdatei()
        Dim lLogin As clsLogin = Testumgebung.Anmelden()
        ' The version of the running application is read through the same helper the form uses.
        Dim lVersion As String = New ClientTerminal.Standard.Funktionen().GetApplicationInfo(ApplicationInfo.Version)
        Using lForm As New frmCurrentApplication(lLogin)
            lForm.Show()
            Assert.Equal(lVersion, lForm.mLblMyAppVersionText.Text)
            Assert.Equal(lVersion, lForm.mLblCurrentAppVersionText.Text)
            ' With equal versions, no download is offered.
            Assert.False(lForm.mBtnDownload.Enabled)
        End Using

        Dim lDatei As String = Path.GetTempFileName()
        ' The server file is written to a temp file so its metadata can be read.
        File.WriteAllBytes(lDatei, New ClientTerminal.AppService.JobService.UpdateTool.clsCurrentApplication(lLogin).DownloadCurrentApplication())
        ' GetAssemblyName reads the version from the file without loading it into the test
        ' process.
        Assert.Equal(lVersion, AssemblyName.GetAssemblyName(lDatei).Version.ToString())
        File.Delete(lDatei)
    End Sub

    ''' <summary>F1 in "Guthaben aufstocken" zeigt die Budget-Hilfe, das Menü Online-Hilfe die Übersicht.</summary>
    <Fact>
    Public Sub Hilfe_zeigt_die_Seite_des_Themas()
        Dim lLogin As clsLogin = Testumgebung.Anmelden()
        Using lForm As New frmOrder(lLogin)
            lForm.Show()
            ' The F1 key is sent to the grid, so help for the budget topic is expected.
            Testumgebung.Taste(lForm.mDgvBudget, Keys.F1)
            ' The newest frmHelper is taken; Using closes it before the next step opens another
            ' one.
            Using lHelper As frmHelper = Application.OpenForms.OfType(Of frmHelper).Last()
                Assert.EndsWith("/WebServiceBriefpost/Helps/index.aspx?hlpkey=budget", Hilfeadresse(lHelper))
            End Using
        End Using

        Using lMaster As MDIMaster = Hauptfenster(lLogin)
            ' The main menu's online help opens the general index page.
            lMaster.OnlineHilfeToolStripMenuItem.PerformClick()
            Using lHelper As frmHelper = Application.OpenForms.OfType(Of frmHelper).Last()
                Assert.EndsWith("?hlpkey=index", Hilfeadresse(lHelper))
            End Using
        End Using
    End Sub

    ''' <summary>? > Info im Hauptfenster zeigt Produkt, Version und den angemeldeten Benutzer.</summary>
    <Fact>
    Public Sub Info_zeigt_Produkt_Version_und_Benutzer()
        Using lMaster As MDIMaster = Hauptfenster(Testumgebung.Anmelden())
            lMaster.InfoToolStripMenuItem.PerformClick()
            Using lForm As frmInfo = Application.OpenForms.OfType(Of frmInfo)().Single()
                ' Empty entries are kept so the indexes match the label's lines. The first line is
                ' the product, the second the version and the last the user name.
                Dim lZeilen As String() = lForm.mLblInfo.Text.Split({Environment.NewLine}, StringSplitOptions.None)
                Assert.Equal("ClientTerminal", lZeilen(0))
                Assert.Equal(GetType(frmInfo).Assembly.GetName().Version.ToString(), lZeilen(1))
                Assert.Equal("kunde", lZeilen.Last())
            End Using
        End Using
    End Sub

#End Region

End Class
