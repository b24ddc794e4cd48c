Imports ClientTerminal.Common.Enumeration
Imports ClientTerminal.Schnittstelle.WebService.AppService.Login

''' <summary>
''' Die Aufgaben des Admins: Partnerliste (frmPartner), neuer und bearbeiteter Partner (frmPartnerNeu),
''' Zahlungseingang zu einer unbezahlten Bestellung und Testen (frmTest).
''' </summary>
Public Class AdminTests

#Region "Hilfen"

    ''' <summary>
    ''' xUnit creates a new instance for every test, so this runs before each test and every form
    ''' below finds the server ready.
    ''' </summary>
    Sub New()
        Testumgebung.StelleServerBereit()
    End Sub

    ''' <summary>
    ''' Called afresh by each helper and test rather than cached, so every form gets the admin login
    ''' straight from Testumgebung.Anmelden.
    ''' </summary>
    Private Shared Function Admin() As clsLogin
        Return Testumgebung.Anmelden("admin", "admin123")
    End Function

    ''' <summary>
    ''' Legt wie der Admin in frmPartnerNeu einen Partner an (Rechnung per Post, Zahlungsziel
    ''' aZahlungsziel Tage, Kreditlimit und Skonto wie vorgegeben) und gibt dessen Anmeldung zurück.
    ''' </summary>
    Friend Shared Function NeuerPartner(ByVal aZahlungsziel As String, Optional ByRef aTexte As List(Of String) = Nothing, Optional ByRef aKontakt As String = Nothing) As clsLogin
        ' Eight hex characters of a new GUID make user name, password and contact text distinct
        ' per call, so tests can share the server data and Partnernummer can still find exactly
        ' one row by the contact text.
        Dim lName As String = "t" & Guid.NewGuid().ToString("N").Substring(0, 8)
        aKontakt = "Kontakt " & lName
        ' Constructed with only the login, the form starts a new partner; with a partner number,
        ' as in Partner_bearbeiten_laedt_und_speichert, it opens an existing one.
        Using lForm As New frmPartnerNeu(Admin())
            lForm.Show()
            lForm.mTxtKontaktname.Text = aKontakt
            lForm.mTxtAdressline1.Text = "Neu AG"
            lForm.mTxtAdressline2.Text = "Neuer Weg 5"
            lForm.mTxtAdressline3.Text = "20095 Hamburg"
            ' The edit test reads this back as SelectedValue "2" and as RechnungsversandId 2, so
            ' both places depend on this value.
            lForm.mCbRechnungsversand.SelectedValue = "2"
            lForm.mTxtZahlungsziel.Text = aZahlungsziel
            lForm.mTxtLoginUsername.Text = lName
            lForm.mTxtLoginPassword.Text = lName & "pw"
            ' MitDialogen collects the texts of the MessageBoxes raised during the click; they
            ' reach the caller through the ByRef aTexte.
            aTexte = Testumgebung.MitDialogen(Sub() lForm.mBtnSaveAndClose.PerformClick())
        End Using
        ' Logging in with the new credentials proves the save created a usable account, not just a
        ' list entry.
        Return Testumgebung.Anmelden(lName, lName & "pw")
    End Function

    Private Shared Function Partnernummer(ByVal aKontakt As String) As Integer
        Dim lAdmin As clsLogin = Admin()
        ' The admin's partner table is filtered by the unique contact text; Single fails the test
        ' if no row or more than one row matches.
        Return CInt(New ClientTerminal.AppService.JobService.Partner.clsPartner(lAdmin).GetPartner(lAdmin).Select("Kontakt = '" & aKontakt & "'").Single()("Partnernummer"))
    End Function

    ''' <summary>frmPartner mit ausgefülltem Zahlungseingang (Bank, Kontoauszug, Betrag, Datum).</summary>
    Private Shared Function Zahlungsformular() As frmPartner
        Dim lForm As New frmPartner(Admin())
        lForm.Show()
        ' The payment fields sit on this tab, so it is selected before they are filled; the amount
        ' uses a comma as decimal separator.
        lForm.mTCAdmin.SelectedTab = lForm.mTPOrderToPay
        lForm.mTxtKontoauszugsnr.Text = "1"
        lForm.mTxtZahlungseingang.Text = "29,75"
        Return lForm
    End Function

    Private Shared Function Bestellungen(ByVal aForm As frmPartner) As String()
        ' Reads the order combo's bound DataTable and returns its schriftid column as strings, so
        ' a test can check whether one order is still offered.
        Return CType(aForm.mCbOrder.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("schriftid"))).ToArray()
    End Function

#End Region

    ''' <summary>Das Admin-Menü öffnet die Partnerliste und "Testen"; Kunden sehen es nicht (siehe KundeTests).</summary>
    <Fact>
    Public Sub Admin_Menue_zeigt_Partnerliste_und_Testen()
        Using lMaster As MDIMaster = KundeTests.Hauptfenster(Admin())
            Assert.True(lMaster.AdminToolStripMenuItem.Available)

            lMaster.PartnerToolStripMenuItem.PerformClick()
            Dim lPartner As frmPartner = lMaster.MdiChildren.OfType(Of frmPartner).Single()
            ' Checks columns by index: 0 holds the partner number, 1 the contact and 5 the city.
            Assert.Contains(lPartner.mLvPartner.Items.Cast(Of ListViewItem), Function(i) i.SubItems(0).Text = "1001" AndAlso i.SubItems(1).Text = "Erika Mustermann" AndAlso i.SubItems(5).Text = "Berlin")
            Assert.Equal(2, lPartner.mCbBankverbindung.Items.Count)

            lMaster.TestToolStripMenuItem.PerformClick()
            ' The admin reaches frmTest, but its serial-PDF button stays hidden.
            Assert.False(lMaster.MdiChildren.OfType(Of frmTest).Single().mBtnCreateSerialPDF.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Neuer_Partner_steht_in_der_Liste_und_kann_sich_anmelden()
        Dim lTexte As List(Of String) = Nothing
        Dim lKontakt As String = Nothing
        Dim lLogin As clsLogin = NeuerPartner("14", lTexte, lKontakt)

        ' For a new partner the first message has no number between "Partner" and "wurde", hence
        ' the double space; the edit test expects the number there.
        Assert.Equal({"Der Partner  wurde erfolgreich gespeichert.", "Der Partner ist erfolgreich gesichert."}, lTexte)
        Assert.True(lLogin.IsAktivkunde)
        Using lForm As New frmPartner(Admin())
            lForm.Show()
            ' Column 2 holds the street without the house number ("Neuer Weg" from "Neuer Weg 5")
            ' and column 5 the city taken from the third address line.
            Assert.Contains(lForm.mLvPartner.Items.Cast(Of ListViewItem), Function(i) i.SubItems(1).Text = lKontakt AndAlso i.SubItems(2).Text = "Neuer Weg" AndAlso i.SubItems(5).Text = "Hamburg")
        End Using
    End Sub

    ''' <summary>Der Editor lädt den Partner samt Kontakt und Rechnungsversand und speichert die Änderung unter seiner Nummer.</summary>
    <Fact>
    Public Sub Partner_bearbeiten_laedt_und_speichert()
        Dim lKontakt As String = Nothing
        NeuerPartner("14", Nothing, lKontakt)
        Dim lNummer As Integer = Partnernummer(lKontakt)

        Using lForm As New frmPartnerNeu(Admin(), lNummer)
            lForm.Show()
            Assert.Equal(CStr(lNummer), lForm.mTxtKdnr.Text)
            Assert.Equal(lKontakt, lForm.mTxtKontaktname.Text)
            Assert.Equal("Neuer Weg 5", lForm.mTxtAdressline2.Text)
            Assert.Equal("2", lForm.mCbRechnungsversand.SelectedValue)
            Assert.Equal("14", lForm.mTxtZahlungsziel.Text)
            lForm.mTxtAdressline4.Text = "Haus C"
            ' Only Adressline4 changes; after saving, the partner is read back through the other
            ' clsPartner to prove the change, the dispatch choice and the contact name reached the
            ' server.
            Assert.Equal({String.Format("Der Partner {0} wurde erfolgreich gespeichert.", lNummer), "Der Partner ist erfolgreich gesichert."},
                         Testumgebung.MitDialogen(Sub() lForm.mBtnSaveAndClose.PerformClick()))
        End Using

        Dim lPartner As New ClientTerminal.Schnittstelle.WebService.AppService.Partner.clsPartner
        lPartner.GetCustomerByCustomerId(Admin(), lNummer)
        Assert.Equal("Haus C", lPartner.Adressline4)
        Assert.Equal(2, lPartner.RechnungsversandId)
        Assert.Equal(lKontakt, lPartner.Kundenname)
    End Sub

    ''' <summary>Nach dem Zahlungseingang fehlt die Bestellung in der Liste und gilt im Schriftverkehr des Kunden als bezahlt.</summary>
    <Fact>
    Public Sub Zahlungseingang_nimmt_die_Bestellung_aus_der_Liste()
        Dim lKunde As clsLogin = Testumgebung.Anmelden()
        ' Aufstocken creates an unpaid order worth 2500 for the customer; its invoiceguid is the
        ' value the order combo is keyed by.
        Dim lBestellung As String = CStr(KundeTests.Aufstocken(lKunde, 2500)("invoiceguid"))
        Using lForm As frmPartner = Zahlungsformular()
            lForm.mCbOrder.SelectedValue = lBestellung
            ' Confirms the order is offered before the payment, so the later DoesNotContain shows
            ' a removal and not an order that was never listed.
            Assert.Equal(lBestellung, lForm.mCbOrder.SelectedValue)
            lForm.mBtnSaveZahlungseingang.PerformClick()
            Assert.DoesNotContain(lBestellung, Bestellungen(lForm))
        End Using

        ' The window from one day ago to now covers the order just created.
        Dim lSchrift As DataTable = New ClientTerminal.AppService.JobService.Partner.clsPartner(lKunde).GetSchriftverkehr(lKunde, Schrifttyp.Bestellung, Now.AddDays(-1), Now)
        Assert.True(CInt(lSchrift.Select("sid = '" & lBestellung & "'").Single()("IsPaid")) > 0)
    End Sub

    ''' <summary>Ohne Betrag oder ohne gewählte Bestellung bleibt die Prüfung stehen: nichts wird verbucht, die Liste nicht neu geladen.</summary>
    <Fact>
    Public Sub Zahlungseingang_ohne_Bestellung_oder_Betrag_speichert_nichts()
        Using lForm As frmPartner = Zahlungsformular()
            ' With amount "29,75" and the default order selection the check passes; this baseline
            ' shows each later failure comes from the one field changed.
            Assert.True(CBool(Testumgebung.Aufrufen(lForm, "CheckData")))
            ' An empty and a non-numeric amount must each fail, and the check must leave the typed
            ' text as it is.
            For Each lBetrag In {"", "abc"}
                lForm.mTxtZahlungseingang.Text = lBetrag
                Assert.False(CBool(Testumgebung.Aufrufen(lForm, "CheckData")))
                Assert.Equal(lBetrag, lForm.mTxtZahlungseingang.Text)
            Next
            lForm.mTxtZahlungseingang.Text = "29,75"
            ' Index -1 clears the order selection while the amount is valid again, so only the
            ' missing order can fail the check.
            lForm.mCbOrder.SelectedIndex = -1
            ' The bound list is kept so Assert.Same can show the failed save did not reload the
            ' order list.
            Dim lListe As Object = lForm.mCbOrder.DataSource
            Assert.False(CBool(Testumgebung.Aufrufen(lForm, "CheckData")))
            lForm.mBtnSaveZahlungseingang.PerformClick()
            Assert.Same(lListe, lForm.mCbOrder.DataSource)
        End Using
    End Sub

End Class
