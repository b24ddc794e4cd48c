' Stand-in für das Back-End der ASMX-Dienste des Versanddienstleisters: die Operationen, die der
' Client aufruft (wie die Proxys in src/WebService* sie erwarten). Jede Operation liefert den Inhalt von <OpResult>
' (eine <root> mit einer <row> je Datensatz, Base64-Text) oder Nothing für ein fehlendes Ergebnis.

Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Security
Imports System.Text.RegularExpressions
Imports System.Xml

Public Module Dienste

#Region "Deklarationen"

    Private Const LeereWurzel As String = "<root/>"
    Private Const pAdresse As String = "postaddressline1 postaddressline2 postaddressline3 postaddressline4 postaddressline5 postaddressline6 postaddressline7"
    Private ReadOnly pKundenfelder As String() = ("adressline1 adressline2 adressline3 adressline4 adressline5 adressline6 adressline7 " &
                                                   "telefon fax email isgetnewsletter anredenewsletter").Split(" "c)
    Private ReadOnly pPartnerfelder As String() = ("pnr fremdnummer match1 match2 geburtsdatum mobil bank1 iban1 blz1 kto1 ktoinhaber1 rechnungsversandid " &
                                                    "zahlungsziel kreditlimit skonto sktage lieersperre username passwort anredekorrespondenz bemerkung").Split(" "c).Concat(pKundenfelder).ToArray()
    ''' <summary>Schlüssel der Client-Zeilen, die anders heißen als das gespeicherte Attribut.</summary>
    Private ReadOnly pFeldnamen As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"isgetnewsletter", "IsGetNewsletter"}, {"anredenewsletter", "anredeNewsletter"}, {"anredekorrespondenz", "anredeKorrespondenz"},
        {"pnr", "kontakt"}, {"lieersperre", "liefersperre"}}

#End Region

#Region "Verteiler"

    Public Function Ausfuehren(ByVal aDienst As String, ByVal aOperation As String, ByVal a As SoapAnfrage) As String
        Select Case aDienst & "." & aOperation
            Case "WebServiceCustomerInformation.CustomerLogin" : Return CustomerLogin(a)
            Case "WebServiceCustomerInformation.CustomerAdressUpdate" : Return CustomerAdressUpdate(a)
            Case "WebServiceCustomerInformation.GetParameterSenden" : Return GetParameterSenden(a)
            Case "WebServiceCustomerInformation.GetCustomerAuftragshistorie" : Return GetCustomerAuftragshistorie(a)
            Case "WebServiceCustomerInformation.GetCustomerBudget" : Return GetCustomerBudget(a)
            Case "WebServiceCustomerInformation.CreateInvoice" : Return CreateInvoice(a)
            Case "WebServiceCustomerInformation.GetInvoicePdf" : Return GetInvoicePdf(a)
            Case "WebServiceCustomerInformation.GetInvoiceVerzug" : Return GetInvoiceVerzug(a)
            Case "WebServiceCustomerInformation.GetSchriftverkehr" : Return GetSchriftverkehr(a)
            Case "WebServiceAdministration.GetCurrentApplicationVersion" : Return GetCurrentApplicationVersion()
            Case "WebServiceAdministration.DownloadCurrentApplicationVersion" : Return DownloadCurrentApplicationVersion(a)
            Case "WebServiceAdministration.GetPartnerCollection" : Return GetPartnerCollection(a)
            Case "WebServiceAdministration.GetPartnerDetailAdmin" : Return GetPartnerDetailAdmin(a)
            Case "WebServiceAdministration.PartnerAdminManager" : Return PartnerAdminManager(a)
            Case "WebServiceAdministration.GetBankverbindung" : Return GetBankverbindung(a)
            Case "WebServiceAdministration.GetBestellungenNichtBezahlt" : Return GetBestellungenNichtBezahlt(a)
            Case "WebServiceAdministration.SetZahlungseingang" : Return SetZahlungseingang(a)
            Case "WebServiceBriefversand.SendFile" : Return SendFile(a, 1)
            Case "WebServiceFaxversand.SendFile" : Return SendFile(a, 2)
            Case "WebServiceSmsVersand.GetAbsender" : Return GetAbsender(a)
            Case "WebServiceSmsVersand.GetSmsTyp" : Return GetSmsTyp(a)
            Case "WebServiceSmsVersand.SendSms" : Return SendSms(a)
            Case Else : Throw New NotSupportedException("Operation " & aOperation & " wird von " & aDienst & " (Stand-in) nicht angeboten.")
        End Select
    End Function

#End Region

#Region "Antworten"

    ''' <summary>Eine &lt;row&gt; aus Paaren Name, Wert.</summary>
    Private Function Zeile(ByVal ParamArray aPaare() As Object) As String
        Dim lZeile As New Text.StringBuilder("<row")
        For i = 0 To aPaare.Length - 2 Step 2
            Dim lWert = SecurityElement.Escape(Convert.ToString(aPaare(i + 1), pInvariant)).Replace(vbCr, "&#xD;").Replace(vbLf, "&#xA;")
            lZeile.Append(" " & CStr(aPaare(i)) & "=""" & lWert & """")
        Next
        Return lZeile.Append("/>").ToString()
    End Function

    ''' <summary>Eine &lt;row&gt; mit Attributen des Elements; "ziel=quelle" benennt um.</summary>
    Private Function ZeileAus(ByVal aElement As XmlElement, ByVal aNamen As String) As String
        Dim lPaare As New List(Of Object)
        For Each lName In aNamen.Split(" "c)
            Dim lTeile = lName.Split("="c)
            lPaare.Add(lTeile(0))
            lPaare.Add(aElement.GetAttribute(lTeile(lTeile.Length - 1)))
        Next
        Return Zeile(lPaare.ToArray())
    End Function

    Private Function Wurzel(ByVal aZeilen As IEnumerable(Of String)) As String
        Dim lInhalt = String.Concat(aZeilen)
        Return If(lInhalt = "", LeereWurzel, "<root>" & lInhalt & "</root>")
    End Function

    Private Function Angemeldet(ByVal a As SoapAnfrage) As XmlElement
        If a.Wert("Username") = "" Then Return Anmelden(a.Wert("aUsername"), a.Wert("aPassword"))
        Return Anmelden(a.Wert("Username"), a.Wert("Password"))
    End Function

    Private Function Admin(ByVal a As SoapAnfrage) As XmlElement
        Dim lKunde = Angemeldet(a)
        Return If(IstAdmin(lKunde), lKunde, Nothing)
    End Function

#End Region

#Region "WebServiceCustomerInformation"

    Private Function CustomerLogin(ByVal a As SoapAnfrage) As String
        Dim lKunde = Angemeldet(a)
        If lKunde Is Nothing Then Return LeereWurzel
        Return Wurzel({ZeileAus(lKunde, "username passwort aktivkunde isadmin pnr " & pAdresse & " telefon fax email seriennummer IsGetNewsletter anredenewsletter=anredeNewsletter")})
    End Function

    Private Function CustomerAdressUpdate(ByVal a As SoapAnfrage) As String
        Dim lKunde = Angemeldet(a)
        If lKunde Is Nothing Then Return LeereWurzel
        Dim lAenderungen = Aenderungen(a.Element("XmlAdresse"), pKundenfelder)
        Dim lErfolg = lAenderungen.Count > 0 AndAlso (Not lAenderungen.ContainsKey("postaddressline1") OrElse lAenderungen("postaddressline1").Trim() <> "")
        If lErfolg Then Uebernehmen(lKunde, lAenderungen)
        Return Wurzel({Zeile("Update", If(lErfolg, 1, 0))})
    End Function

    Private Function GetParameterSenden(ByVal a As SoapAnfrage) As String
        If Angemeldet(a) Is Nothing Then Return LeereWurzel
        Return Wurzel(Elemente("Parameter").Where(Function(p) p.GetAttribute("key") = a.Wert("KeyParam")).Select(Function(p) ZeileAus(p, "id value default")))
    End Function

    Private Function GetCustomerAuftragshistorie(ByVal a As SoapAnfrage) As String
        Dim lKunde = Angemeldet(a)
        Dim lVon, lBis As Date
        If lKunde Is Nothing OrElse Not DatumLesen(a.Wert("VonDatum"), lVon) OrElse Not DatumLesen(a.Wert("BisDatum"), lBis) Then Return LeereWurzel
        Return Wurzel(From b In Elemente("Buchung")
                      Where b.GetAttribute("pnr") = lKunde.GetAttribute("pnr") AndAlso Datum(b) >= lVon.Date AndAlso Datum(b) < lBis.Date.AddDays(1)
                      Order By Datum(b)
                      Let lNetto = Zahl(b, "netto")
                      Select Zeile("ActionDate", b.GetAttribute("datum"), "BudgetPlusMinus", b.GetAttribute("plusminus"),
                                   "KostenstelleBez", KostenstelleBez(Zahl(b, "kostenstelle")).Replace(";", ","),
                                   "BetragNetto", lNetto, "BetragMwst", MwSt(lNetto), "BetragBrutto", lNetto + MwSt(lNetto)))
    End Function

    Private Function GetCustomerBudget(ByVal a As SoapAnfrage) As String
        Dim lKunde = Angemeldet(a)
        If lKunde Is Nothing Then Return LeereWurzel
        Return Wurzel(Elemente("Kostenstelle").Select(Function(k) Zeile("KostenstelleEnum", k.GetAttribute("enum"), "ArtikelBez", k.GetAttribute("bez"),
                                                                         "Budget", Budget(lKunde, Zahl(k, "enum")))))
    End Function

    ''' <summary>Erhöht die Guthaben, bucht die Aufladungen und legt eine unbezahlte Bestellung (Schrifttyp 9) an.</summary>
    Private Function CreateInvoice(ByVal a As SoapAnfrage) As String
        Dim lKunde = Angemeldet(a)
        If Not IstAktiv(lKunde) Then Return LeereWurzel
        Dim lListe As New XmlDocument
        lListe.LoadXml("<root>" & a.Wert("aXmlBudget") & "</root>")
        Dim lPositionen As New Dictionary(Of Long, Long)
        For Each lZeile In lListe.DocumentElement.ChildNodes.OfType(Of XmlElement)
            Dim lKostenstelle = Zahl(lZeile.GetAttribute("KostenstelleEnum"))
            Dim lCent As Double
            If Suchen("Kostenstelle", "enum", CStr(lKostenstelle)) IsNot Nothing AndAlso
               Double.TryParse(lZeile.GetAttribute("NewBudget").Replace(","c, "."c), NumberStyles.Float, pInvariant, lCent) AndAlso Math.Round(lCent) >= 1 Then
                lPositionen(lKostenstelle) = If(lPositionen.ContainsKey(lKostenstelle), lPositionen(lKostenstelle), 0) + CLng(Math.Round(lCent))
            End If
        Next
        If lPositionen.Count = 0 Then Return LeereWurzel
        For Each lPaar In lPositionen
            BudgetAendern(lKunde, lPaar.Key, lPaar.Value)
            Buchen(lKunde, 1, lPaar.Key, lPaar.Value)
        Next
        Dim lSchrift = NeueSchrift(lKunde, 9, lPositionen)
        Return Wurzel({Zeile("invoiceguid", lSchrift.GetAttribute("id"), "invoicenummer", Schriftnummer(lSchrift))})
    End Function

    Private Function GetInvoicePdf(ByVal a As SoapAnfrage) As String
        Dim lKunde = Angemeldet(a)
        Dim lSchrift = SchriftSuchen(a.Wert("SchriftGuid"))
        If lKunde Is Nothing OrElse lSchrift Is Nothing Then Return ""
        If lSchrift.GetAttribute("pnr") <> lKunde.GetAttribute("pnr") AndAlso Not IstAdmin(lKunde) Then Return ""
        Return Convert.ToBase64String(SchriftAlsPdf(lSchrift))
    End Function

    Private Function GetInvoiceVerzug(ByVal a As SoapAnfrage) As String
        Dim lKunde = Angemeldet(a)
        If lKunde Is Nothing Then Return LeereWurzel
        Return Wurzel(From s In Elemente("Schrift")
                      Where s.GetAttribute("pnr") = lKunde.GetAttribute("pnr") AndAlso IstUeberfaellig(s)
                      Let lFaellig = Date.ParseExact(s.GetAttribute("faellig"), DatumsFormat, pInvariant)
                      Order By lFaellig
                      Let lNetto = SchriftNetto(s)
                      Select Zeile("id", s.GetAttribute("id"), "schriftverkehrnummer", Schriftnummer(s), "faelligYear", lFaellig.Year,
                                   "faelligMonth", lFaellig.Month, "faelligDay", lFaellig.Day, "schriftnetto", lNetto,
                                   "schriftbrutto", lNetto + MwSt(lNetto), "mwstsatz", MwStSatz()))
    End Function

    Private Function GetSchriftverkehr(ByVal a As SoapAnfrage) As String
        Dim lKunde = Angemeldet(a)
        Dim lVon, lBis As Date
        If lKunde Is Nothing OrElse Not DatumLesen(a.Wert("VonDatum"), lVon) OrElse Not DatumLesen(a.Wert("BisDatum"), lBis) Then Return LeereWurzel
        Return Wurzel(From s In Elemente("Schrift")
                      Where s.GetAttribute("pnr") = lKunde.GetAttribute("pnr") AndAlso s.GetAttribute("typ") = a.Wert("Schrifttyp") AndAlso
                            Datum(s) >= lVon.Date AndAlso Datum(s) < lBis.Date.AddDays(1)
                      Order By Datum(s) Descending
                      Let lNetto = SchriftNetto(s)
                      Select Zeile("sid", s.GetAttribute("id"), "schriftverkehrnummer", Schriftnummer(s), "Erstelltam", Datum(s).ToString("dd.MM.yyyy HH:mm", pDeutsch),
                                   "BetragNetto", Euro(lNetto), "BetragMwSt", Euro(MwSt(lNetto)), "BetragBrutto", Euro(lNetto + MwSt(lNetto)),
                                   "IsPaid", If(s.GetAttribute("bezahlt") = "1", 1, 0)))
    End Function

#End Region

#Region "WebServiceAdministration"

    Public Function Anwendungsdatei() As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, If(ConfigurationManager.AppSettings("Anwendungsdatei"), "")))
    End Function

    Private Function GetCurrentApplicationVersion() As String
        If Not File.Exists(Anwendungsdatei()) Then Return LeereWurzel
        Dim lVersion = AssemblyName.GetAssemblyName(Anwendungsdatei()).Version
        Return Wurzel({Zeile("appversion", String.Format("{0}.{1}.{2}.{3}", lVersion.Major, lVersion.Minor, lVersion.Build, lVersion.Revision))})
    End Function

    ''' <summary>Ohne gültige Anmeldung oder Datei fehlt das Ergebnis, der Client erhält Nothing und aktualisiert nicht.</summary>
    Private Function DownloadCurrentApplicationVersion(ByVal a As SoapAnfrage) As String
        If Not IstAktiv(Angemeldet(a)) OrElse Not File.Exists(Anwendungsdatei()) Then Return Nothing
        Return Convert.ToBase64String(File.ReadAllBytes(Anwendungsdatei()))
    End Function

    Private Function GetPartnerCollection(ByVal a As SoapAnfrage) As String
        If Admin(a) Is Nothing Then Return LeereWurzel
        Return Wurzel(From k In Elemente("Kunde")
                      Where a.Wert("Partnernummer") = "" OrElse k.GetAttribute("pnr") = a.Wert("Partnernummer")
                      Order By Zahl(k, "pnr")
                      Let lAnschrift = Anschrift(k)
                      Select Zeile("pnr", k.GetAttribute("pnr"), "kontakt", k.GetAttribute("kontakt"), "strasse", lAnschrift(0), "hnr", lAnschrift(1),
                                   "plz", lAnschrift(2), "ort", lAnschrift(3), "telefon", k.GetAttribute("telefon"), "fax", k.GetAttribute("fax"),
                                   "email", k.GetAttribute("email")))
    End Function

    Private Function GetPartnerDetailAdmin(ByVal a As SoapAnfrage) As String
        Dim lPartner = KundeZuNummer(a.Wert("Partnernummer"))
        If Admin(a) Is Nothing OrElse lPartner Is Nothing Then Return LeereWurzel
        Return Wurzel({ZeileAus(lPartner, "pnr kontakt match1 match2 fremdnummer " & pAdresse & " geburtsdatum telefon mobil fax email seriennummer aktivkunde " &
                                          "IsGetNewsletter anredeNewsletter anredeKorrespondenz username passwort bank1 iban1 blz1 kto1 ktoinhaber1 " &
                                          "bemerkung rechnungsversandid zahlungsziel kreditlimit skonto sktage")})
    End Function

    ''' <summary>CreateOrUpdate 1 legt einen Partner an (aktiv, ohne Adminrechte), 2 ändert den Partner Partnernummer.</summary>
    Private Function PartnerAdminManager(ByVal a As SoapAnfrage) As String
        If Admin(a) Is Nothing Then Return LeereWurzel
        Dim lAenderungen = Aenderungen(a.Element("XmlAdresse"), pPartnerfelder)
        Dim lNeu = a.Wert("CreateOrUpdate") = "1"
        Dim lPartner = If(a.Wert("CreateOrUpdate") = "2", KundeZuNummer(a.Wert("Partnernummer")), Nothing)
        Dim lFeldwert = Function(aName As String) If(lAenderungen.ContainsKey(aName), lAenderungen(aName), If(lPartner Is Nothing, "", lPartner.GetAttribute(aName)))
        Dim lUsername = lFeldwert("username")
        Dim lErfolg = (lNeu OrElse lPartner IsNot Nothing) AndAlso lUsername <> "" AndAlso lFeldwert("passwort") <> "" AndAlso
                      Not Elemente("Kunde").Any(Function(k) k IsNot lPartner AndAlso k.GetAttribute("username") = lUsername)
        If lErfolg Then
            If lNeu Then
                Dim lPnr = Elemente("Kunde").Select(Function(k) Zahl(k, "pnr")).DefaultIfEmpty(1000).Max() + 1
                lPartner = Neu("Kunde")
                lPartner.SetAttribute("pnr", CStr(lPnr))
                lPartner.SetAttribute("seriennummer", String.Format("CT-{0}-{1}", lPnr, Guid.NewGuid().ToString("N").Substring(0, 4).ToUpperInvariant()))
            End If
            Uebernehmen(lPartner, lAenderungen)
            VorgabenSetzen(lPartner)
        End If
        Return Wurzel({Zeile("Update", If(lErfolg, 1, 0))})
    End Function

    Private Function GetBankverbindung(ByVal a As SoapAnfrage) As String
        If Admin(a) Is Nothing Then Return LeereWurzel
        Return Wurzel(Elemente("Bankverbindung").Select(Function(b) ZeileAus(b, "id bankbez blz kto")))
    End Function

    Private Function GetBestellungenNichtBezahlt(ByVal a As SoapAnfrage) As String
        If Admin(a) Is Nothing Then Return LeereWurzel
        Return Wurzel(From s In Elemente("Schrift")
                      Where s.GetAttribute("typ") = "9" AndAlso s.GetAttribute("bezahlt") <> "1"
                      Order By Datum(s)
                      Let lNetto = SchriftNetto(s)
                      Select Zeile("Partner_id", s.GetAttribute("pnr"), "id", s.GetAttribute("id"), "schriftprog", Schrifttyp(s).GetAttribute("prog"),
                                   "schriftblock", Schrifttyp(s).GetAttribute("block"), "schriftnummer", s.GetAttribute("nummer"),
                                   "schriftsumme", Euro(lNetto + MwSt(lNetto))))
    End Function

    ''' <summary>Verbucht den Zahlungseingang am Schriftstück; es gilt danach als bezahlt.</summary>
    Private Function SetZahlungseingang(ByVal a As SoapAnfrage) As String
        Dim lSchrift = SchriftSuchen(a.Wert("aSchriftId"))
        Dim lBetrag As Double
        If Admin(a) Is Nothing OrElse lSchrift Is Nothing OrElse lSchrift.GetAttribute("bezahlt") = "1" OrElse
           Suchen("Bankverbindung", "id", a.Wert("aBankId")) Is Nothing OrElse
           Not Double.TryParse(a.Wert("aZahlungsbetrag"), NumberStyles.Float, pInvariant, lBetrag) Then Return LeereWurzel
        Dim lZahlung = Neu("Zahlung", lSchrift)
        lZahlung.SetAttribute("bank", a.Wert("aBankId"))
        lZahlung.SetAttribute("kontoauszug", a.Wert("aKontoauszugsnr"))
        lZahlung.SetAttribute("cent", CStr(CLng(Math.Round(lBetrag * 100))))
        lZahlung.SetAttribute("datum", a.Wert("aZahlungsdatum"))
        lSchrift.SetAttribute("bezahlt", "1")
        Return Wurzel({Zeile("Update", 1)})
    End Function

#End Region

#Region "WebServiceBriefversand und WebServiceFaxversand"

    ''' <summary>
    ''' Legt die Datei im Auftragsordner ab, zählt die Seiten, berechnet den Preis (Brief: Bearbeitung
    ''' und gewählte Optionen, Fax: je Seite), bucht ihn vom Guthaben der Kostenstelle ab und in die
    ''' Auftragshistorie. Ein Testversand wird berechnet, aber nicht abgebucht.
    ''' </summary>
    Private Function SendFile(ByVal a As SoapAnfrage, ByVal aKostenstelle As Integer) As String
        Dim lKunde = Angemeldet(a)
        If lKunde Is Nothing Then Return LeereWurzel
        Dim lOrdner As Guid
        If Not Guid.TryParse(a.Wert("OrderFolder"), lOrdner) Then lOrdner = Guid.NewGuid()
        Dim lDatei = Convert.FromBase64String(a.Wert("buffer"))
        Dim lSeiten = Seitenzahl(lDatei)
        Dim lTest = IstTestversand(a.Wert("Test"))
        Dim lKosten As Long = 0
        Dim lFehler As String = Nothing
        If Not IstAktiv(lKunde) Then
            lFehler = "Das Kundenkonto ist nicht aktiv."
        ElseIf lSeiten = 0 Then
            lFehler = "Die Datei enthält keine erkennbaren PDF-Seiten."
        ElseIf aKostenstelle = 1 Then
            lKosten = Briefkosten(a, lSeiten, lFehler)
        ElseIf Regex.Matches(a.Wert("Faxnummer"), "\d").Count < 5 OrElse Not Regex.IsMatch(a.Wert("Faxnummer"), "^\s*\+?[\d\s/()-]+$") Then
            lFehler = "Ungültige Faxnummer."
        Else
            lKosten = Kosten(Suchen("Preis", "kostenstelle", "2"), lSeiten, lSeiten)
        End If
        If lFehler Is Nothing AndAlso Not lTest AndAlso Budget(lKunde, aKostenstelle) < lKosten Then
            lFehler = String.Format("Guthaben nicht ausreichend: {0} EUR verfügbar, {1} EUR benötigt.", Euro(Budget(lKunde, aKostenstelle)), Euro(lKosten))
        End If
        If lFehler IsNot Nothing Then
            Return Wurzel({Zeile("TransferSuccessfully", 0, "Verkaufskosten", 0, "Folder", lOrdner.ToString("D"), "Message", lFehler)})
        End If

        Dim lPfad = Path.Combine(Path.GetTempPath(), "WebServiceBriefpost", lOrdner.ToString("D"))
        Directory.CreateDirectory(lPfad)
        Dim lName = Path.GetFileName(a.Wert("filename"))
        File.WriteAllBytes(Path.Combine(lPfad, If(lName = "", "Dokument.pdf", lName)), lDatei)
        If Not lTest Then
            BudgetAendern(lKunde, aKostenstelle, -lKosten)
            Buchen(lKunde, 2, aKostenstelle, lKosten)
        End If
        Dim lMeldung = String.Format("{0} {1} übermittelt{2}", lSeiten, If(lSeiten = 1, "Seite", "Seiten"),
                                     If(lTest, " (Testversand, nicht berechnet)", If(aKostenstelle = 2, " an " & a.Wert("Faxnummer").Trim(), "")))
        Return Wurzel({Zeile("TransferSuccessfully", 1, "Verkaufskosten", lKosten, "Folder", lOrdner.ToString("D"), "Message", lMeldung)})
    End Function

    ''' <summary>Bearbeitungspreis plus die Preise der gewählten Optionen (je Brief, Seite oder Blatt; Duplex halbiert die Blätter).</summary>
    Private Function Briefkosten(ByVal a As SoapAnfrage, ByVal aSeiten As Long, ByRef aFehler As String) As Long
        Dim lPosten As New List(Of XmlElement) From {Suchen("Preis", "kostenstelle", "1")}
        For Each lKey In {"Papier", "Kuvert", "Druckart", "Region", "Druckmodus"}
            Dim lOption = Versandoption(lKey, a.Wert(lKey))
            If lOption Is Nothing Then
                aFehler = "Ungültige Versandoption: " & lKey
                Return 0
            End If
            lPosten.Add(lOption)
        Next
        Dim lSeitenJeBlatt = Math.Max(1, Zahl(lPosten.Last(), "seitenJeBlatt"))
        Dim lBlaetter = (aSeiten + lSeitenJeBlatt - 1) \ lSeitenJeBlatt
        Return lPosten.Sum(Function(p) Kosten(p, aSeiten, lBlaetter))
    End Function

#End Region

#Region "WebServiceSmsVersand"

    Private Function GetAbsender(ByVal a As SoapAnfrage) As String
        Dim lKunde = Angemeldet(a)
        If lKunde Is Nothing Then Return LeereWurzel
        Return Wurzel(Elemente("Absender", lKunde).Select(Function(s) ZeileAus(s, "nummer")))
    End Function

    Private Function GetSmsTyp(ByVal a As SoapAnfrage) As String
        If Angemeldet(a) Is Nothing Then Return LeereWurzel
        Return Wurzel(Elemente("SmsTyp").Select(Function(t) ZeileAus(t, "value text")))
    End Function

    ''' <summary>Je Empfänger: Preis des SMS-Typs je angefangene Zeichenzahl, Abbuchung von Kostenstelle 3, Buchung in der Historie.</summary>
    Private Function SendSms(ByVal a As SoapAnfrage) As String
        Dim lKunde = Angemeldet(a)
        If lKunde Is Nothing Then Return LeereWurzel
        Dim lTyp = Suchen("SmsTyp", "value", a.Wert("SmsType"))
        Dim lText = a.Wert("SmsMessagebody")
        Dim lTest = IstTestversand(a.Wert("Test"))
        Dim lGeplant As Date
        Dim lZusatz = If(DatumLesen(a.Wert("Delay"), lGeplant) AndAlso lGeplant > Now, ", Versand am " & lGeplant.ToString("dd.MM.yyyy HH:mm", pDeutsch), "")
        Dim lZeilen As New List(Of String)
        For Each lNummer In a.Wert("ToHandys").Split(";"c).Where(Function(n) n.Trim() <> "")
            Dim lKosten As Long = 0
            Dim lFehler As String = Nothing
            If Not IstAktiv(lKunde) Then
                lFehler = "Das Kundenkonto ist nicht aktiv."
            ElseIf lTyp Is Nothing Then
                lFehler = "Unbekannter SMS-Typ."
            ElseIf lText = "" Then
                lFehler = "Kein Nachrichtentext."
            ElseIf Not Regex.IsMatch(lNummer.Trim(), "^\+?\d[\d\s/-]{5,19}$") Then
                lFehler = "Ungültige Handynummer."
            Else
                Dim lZeichen = Math.Max(1, Zahl(lTyp, "zeichen"))
                lKosten = Zahl(lTyp, "cent") * Math.Max(1, (lText.Length + lZeichen - 1) \ lZeichen)
                If Not lTest AndAlso Budget(lKunde, 3) < lKosten Then lFehler = "Guthaben nicht ausreichend: " & Euro(Budget(lKunde, 3)) & " EUR verfügbar."
            End If
            If lFehler Is Nothing AndAlso Not lTest Then
                BudgetAendern(lKunde, 3, -lKosten)
                Buchen(lKunde, 2, 3, lKosten)
            End If
            lZeilen.Add(Zeile("ToHandy", lNummer, "TransferSuccessfully", If(lFehler Is Nothing, 1, 0), "Verkaufskosten", If(lFehler Is Nothing, lKosten, 0),
                              "Message", If(lFehler, "SMS angenommen" & If(lTest, " (Testversand, nicht berechnet)", "") & lZusatz)))
        Next
        Return Wurzel(lZeilen)
    End Function

#End Region

#Region "Stammdaten ändern"

    ''' <summary>Die Zeilen key/value einer &lt;root&gt;, auf erlaubte Schlüssel beschränkt, als gespeicherte Attribute.</summary>
    Private Function Aenderungen(ByVal aWurzel As XmlElement, ByVal aErlaubt As String()) As Dictionary(Of String, String)
        Dim lErgebnis As New Dictionary(Of String, String)
        If aWurzel Is Nothing Then Return lErgebnis
        For Each lZeile In aWurzel.ChildNodes.OfType(Of XmlElement)
            Dim lKey = lZeile.GetAttribute("key")
            If Not aErlaubt.Contains(lKey, StringComparer.OrdinalIgnoreCase) Then Continue For
            Dim lName = If(pFeldnamen.ContainsKey(lKey), pFeldnamen(lKey), lKey.ToLowerInvariant().Replace("adressline", "postaddressline"))
            Dim lWert = lZeile.GetAttribute("value")
            Dim lDatum As Date
            Select Case lName
                Case "IsGetNewsletter", "liefersperre"
                    lWert = If(lWert = "1" OrElse lWert.Equals("true", StringComparison.OrdinalIgnoreCase), "1", "0")
                Case "geburtsdatum"
                    lWert = If(DatumLesen(lWert, lDatum) AndAlso lDatum.Year >= 1753, lDatum.ToString("yyyy-MM-dd", pInvariant), "1900-01-01")
                Case "rechnungsversandid", "zahlungsziel", "kreditlimit", "skonto", "sktage"
                    lWert = If(lWert.Trim() = "", "0", lWert.Trim())
            End Select
            lErgebnis(lName) = lWert
        Next
        Return lErgebnis
    End Function

    Private Sub Uebernehmen(ByVal aKunde As XmlElement, ByVal aAenderungen As Dictionary(Of String, String))
        For Each lPaar In aAenderungen
            aKunde.SetAttribute(lPaar.Key, lPaar.Value)
        Next
    End Sub

#End Region

End Module
