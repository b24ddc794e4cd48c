' Stand-in für das Back-End der ASMX-Dienste des Versanddienstleisters: hält den Datenbestand aus
' Daten.xml im Speicher (Änderungen gehen beim Beenden verloren) und rechnet Preise, Guthaben,
' Buchungen und Schriftstücke. Beträge sind Netto-Cent als Long.

Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml

Public Module Datenbestand

#Region "Deklarationen"

    Public ReadOnly pDeutsch As CultureInfo = CultureInfo.GetCultureInfo("de-DE")
    Public ReadOnly pInvariant As CultureInfo = CultureInfo.InvariantCulture
    Public Const DatumsFormat As String = "yyyy-MM-dd HH:mm:ss"

    Private pDaten As XmlDocument
    Private pWurzel As XmlElement

#End Region

#Region "Laden"

    Public Sub Laden(ByVal aDatei As String)
        pDaten = New XmlDocument
        pDaten.Load(aDatei)
        pWurzel = pDaten.DocumentElement
        ' Beispieldaten sind relativ zum Start datiert, damit Zeiträume und Fälligkeiten passen.
        For Each lElement In pWurzel.SelectNodes("//*[@vorTagen]").OfType(Of XmlElement).ToList()
            Dim lDatum = Today.AddDays(-CInt(lElement.GetAttribute("vorTagen"))).AddHours(10)
            lElement.SetAttribute("datum", lDatum.ToString(DatumsFormat, pInvariant))
            lElement.RemoveAttribute("vorTagen")
        Next
        For Each lKunde In Elemente("Kunde")
            VorgabenSetzen(lKunde)
        Next
        For Each lSchrift In Elemente("Schrift").Where(Function(s) s.GetAttribute("faellig") = "")
            lSchrift.SetAttribute("faellig", Faelligkeit(KundeZuNummer(lSchrift.GetAttribute("pnr")), Datum(lSchrift)))
        Next
    End Sub

    Public Sub VorgabenSetzen(ByVal aKunde As XmlElement)
        For Each lAttribut As XmlAttribute In Elemente("Vorgabe").First().Attributes
            If Not aKunde.HasAttribute(lAttribut.Name) Then aKunde.SetAttribute(lAttribut.Name, lAttribut.Value)
        Next
    End Sub

#End Region

#Region "Zugriff"

    Public Function Elemente(ByVal aName As String, Optional ByVal aVater As XmlElement = Nothing) As IEnumerable(Of XmlElement)
        Return If(aVater, pWurzel).ChildNodes.OfType(Of XmlElement).Where(Function(e) e.Name = aName)
    End Function

    Public Function Suchen(ByVal aName As String, ByVal aAttribut As String, ByVal aWert As String, Optional ByVal aVater As XmlElement = Nothing) As XmlElement
        Return Elemente(aName, aVater).FirstOrDefault(Function(e) e.GetAttribute(aAttribut) = aWert)
    End Function

    Public Function Neu(ByVal aName As String, Optional ByVal aVater As XmlElement = Nothing) As XmlElement
        Return CType(If(aVater, pWurzel).AppendChild(pDaten.CreateElement(aName)), XmlElement)
    End Function

    Public Function Zahl(ByVal aText As String) As Long
        Dim lZahl As Long
        Return If(Long.TryParse(aText, NumberStyles.Integer, pInvariant, lZahl), lZahl, 0)
    End Function

    Public Function Zahl(ByVal aElement As XmlElement, ByVal aAttribut As String) As Long
        Return If(aElement Is Nothing, 0, Zahl(aElement.GetAttribute(aAttribut)))
    End Function

    Public Function Firma(ByVal aAttribut As String) As String
        Return Elemente("Firma").First().GetAttribute(aAttribut)
    End Function

    Public Function KostenstelleBez(ByVal aKostenstelle As Long) As String
        Dim lKostenstelle = Suchen("Kostenstelle", "enum", CStr(aKostenstelle))
        Return If(lKostenstelle Is Nothing, "Kostenstelle " & aKostenstelle, lKostenstelle.GetAttribute("bez"))
    End Function

#End Region

#Region "Kunden"

    ''' <summary>Der Kunde zu genau diesen Zugangsdaten, sonst Nothing.</summary>
    Public Function Anmelden(ByVal aUsername As String, ByVal aPasswort As String) As XmlElement
        If String.IsNullOrEmpty(aUsername) OrElse String.IsNullOrEmpty(aPasswort) Then Return Nothing
        Return Elemente("Kunde").FirstOrDefault(Function(k) k.GetAttribute("username") = aUsername AndAlso k.GetAttribute("passwort") = aPasswort)
    End Function

    Public Function IstAktiv(ByVal aKunde As XmlElement) As Boolean
        Return aKunde IsNot Nothing AndAlso aKunde.GetAttribute("aktivkunde") = "1"
    End Function

    Public Function IstAdmin(ByVal aKunde As XmlElement) As Boolean
        Return IstAktiv(aKunde) AndAlso Zahl(aKunde, "isadmin") > 0
    End Function

    Public Function KundeZuNummer(ByVal aPnr As String) As XmlElement
        Return Suchen("Kunde", "pnr", aPnr)
    End Function

    ''' <summary>Straße, Hausnummer, PLZ und Ort aus den Adresszeilen (Zeile mit fünfstelliger PLZ, davor die Straße).</summary>
    Public Function Anschrift(ByVal aKunde As XmlElement) As String()
        Dim lErgebnis = {"", "", "", ""}
        For i = 1 To 7
            Dim lOrt = Regex.Match(aKunde.GetAttribute("postaddressline" & i), "^\s*(\d{5})\s+(.+)$")
            If lOrt.Success Then
                lErgebnis(2) = lOrt.Groups(1).Value
                lErgebnis(3) = lOrt.Groups(2).Value.Trim()
                Dim lStrasse = If(i > 1, aKunde.GetAttribute("postaddressline" & (i - 1)).Trim(), "")
                Dim lHnr = Regex.Match(lStrasse, "^(.*\S)\s+(\d+\s*[a-zA-Z]?(?:\s*-\s*\d+)?)$")
                lErgebnis(0) = If(lHnr.Success, lHnr.Groups(1).Value, lStrasse)
                lErgebnis(1) = If(lHnr.Success, lHnr.Groups(2).Value, "")
                Exit For
            End If
        Next
        Return lErgebnis
    End Function

#End Region

#Region "Guthaben und Buchungen"

    Public Function Budget(ByVal aKunde As XmlElement, ByVal aKostenstelle As Long) As Long
        Return Zahl(Suchen("Budget", "kostenstelle", CStr(aKostenstelle), aKunde), "cent")
    End Function

    Public Sub BudgetAendern(ByVal aKunde As XmlElement, ByVal aKostenstelle As Long, ByVal aCent As Long)
        Dim lBudget = Suchen("Budget", "kostenstelle", CStr(aKostenstelle), aKunde)
        If lBudget Is Nothing Then
            lBudget = Neu("Budget", aKunde)
            lBudget.SetAttribute("kostenstelle", CStr(aKostenstelle))
        End If
        lBudget.SetAttribute("cent", CStr(Zahl(lBudget, "cent") + aCent))
    End Sub

    ''' <summary>Bucht in die Auftragshistorie: aPlusMinus 1 = Aufladung, 2 = Verbrauch.</summary>
    Public Sub Buchen(ByVal aKunde As XmlElement, ByVal aPlusMinus As Integer, ByVal aKostenstelle As Long, ByVal aNetto As Long)
        Dim lBuchung = Neu("Buchung")
        lBuchung.SetAttribute("pnr", aKunde.GetAttribute("pnr"))
        lBuchung.SetAttribute("datum", Now.ToString(DatumsFormat, pInvariant))
        lBuchung.SetAttribute("plusminus", CStr(aPlusMinus))
        lBuchung.SetAttribute("kostenstelle", CStr(aKostenstelle))
        lBuchung.SetAttribute("netto", CStr(aNetto))
    End Sub

    Public Function MwStSatz() As Decimal
        Return Decimal.Parse(Firma("mwstsatz"), pInvariant)
    End Function

    Public Function MwSt(ByVal aNetto As Long) As Long
        Return CLng(Math.Round(aNetto * MwStSatz() / 100D, MidpointRounding.AwayFromZero))
    End Function

    Public Function Euro(ByVal aCent As Long) As String
        Return (aCent / 100D).ToString("0.00", pDeutsch)
    End Function

#End Region

#Region "Preise"

    ''' <summary>Preis eines Postens (Preis oder Versandoption) nach seiner Einheit je Brief, Seite oder Blatt.</summary>
    Public Function Kosten(ByVal aPosten As XmlElement, ByVal aSeiten As Long, ByVal aBlaetter As Long) As Long
        Select Case aPosten.GetAttribute("je")
            Case "Seite" : Return Zahl(aPosten, "cent") * aSeiten
            Case "Blatt" : Return Zahl(aPosten, "cent") * aBlaetter
            Case Else : Return Zahl(aPosten, "cent")
        End Select
    End Function

    Public Function Versandoption(ByVal aKey As String, ByVal aId As String) As XmlElement
        Return Elemente("Parameter").FirstOrDefault(Function(p) p.GetAttribute("key") = aKey AndAlso p.GetAttribute("id") = aId)
    End Function

    ''' <summary>Ein Testversand ist die Test-Option, die im Datenbestand test="1" trägt.</summary>
    Public Function IstTestversand(ByVal aTest As String) As Boolean
        Dim lOption = Versandoption("Test", aTest)
        Return lOption IsNot Nothing AndAlso lOption.GetAttribute("test") = "1"
    End Function

    ''' <summary>Zählt die Seiten wie der Client (Funktionen.GetSeitenanzahlOfPdfFile).</summary>
    Public Function Seitenzahl(ByVal aPdf As Byte()) As Integer
        Return Regex.Matches(Encoding.GetEncoding(28591).GetString(aPdf), "/Type\s*/Page[^s]").Count
    End Function

#End Region

#Region "Datum"

    Public Function Datum(ByVal aElement As XmlElement) As Date
        Return Date.ParseExact(aElement.GetAttribute("datum"), DatumsFormat, pInvariant)
    End Function

    ''' <summary>Liest xs:dateTime, "yyyy-MM-dd[ HH:mm:ss]" und deutsche (ersatzweise invariante) Datumstexte.</summary>
    Public Function DatumLesen(ByVal aText As String, ByRef aDatum As Date) As Boolean
        aText = If(aText, "").Trim()
        If Regex.IsMatch(aText, "^\d{4}-\d{2}-\d{2}") Then
            Return Date.TryParse(aText.Substring(0, Math.Min(19, aText.Length)).Replace("T"c, " "c), pInvariant, DateTimeStyles.None, aDatum)
        End If
        Return Date.TryParse(aText, pDeutsch, DateTimeStyles.None, aDatum) OrElse Date.TryParse(aText, pInvariant, DateTimeStyles.None, aDatum)
    End Function

    Public Function Faelligkeit(ByVal aKunde As XmlElement, ByVal aDatum As Date) As String
        Dim lTage As Double = 0
        If aKunde IsNot Nothing Then Double.TryParse(aKunde.GetAttribute("zahlungsziel"), NumberStyles.Any, pDeutsch, lTage)
        Return aDatum.AddDays(lTage).ToString(DatumsFormat, pInvariant)
    End Function

#End Region

#Region "Schriftstücke"

    Public Function NeueSchrift(ByVal aKunde As XmlElement, ByVal aTyp As Integer, ByVal aPositionen As Dictionary(Of Long, Long)) As XmlElement
        Dim lTyp = CStr(aTyp)
        Dim lNummer = Elemente("Schrift").Where(Function(s) s.GetAttribute("typ") = lTyp).Select(Function(s) Zahl(s, "nummer")).DefaultIfEmpty(0).Max() + 1
        Dim lSchrift = Neu("Schrift")
        lSchrift.SetAttribute("id", Guid.NewGuid().ToString("D"))
        lSchrift.SetAttribute("pnr", aKunde.GetAttribute("pnr"))
        lSchrift.SetAttribute("typ", lTyp)
        lSchrift.SetAttribute("nummer", CStr(lNummer))
        lSchrift.SetAttribute("datum", Now.ToString(DatumsFormat, pInvariant))
        lSchrift.SetAttribute("faellig", Faelligkeit(aKunde, Now))
        lSchrift.SetAttribute("bezahlt", "0")
        For Each lPaar In aPositionen
            Dim lPosition = Neu("Position", lSchrift)
            lPosition.SetAttribute("kostenstelle", CStr(lPaar.Key))
            lPosition.SetAttribute("cent", CStr(lPaar.Value))
        Next
        Return lSchrift
    End Function

    Public Function SchriftSuchen(ByVal aId As String) As XmlElement
        Dim lGuid As Guid
        If Not Guid.TryParse(aId, lGuid) Then Return Nothing
        Return Elemente("Schrift").FirstOrDefault(Function(s) Guid.Parse(s.GetAttribute("id")) = lGuid)
    End Function

    Public Function Schrifttyp(ByVal aSchrift As XmlElement) As XmlElement
        Return Suchen("Schrifttyp", "id", aSchrift.GetAttribute("typ"))
    End Function

    Public Function Schriftnummer(ByVal aSchrift As XmlElement) As String
        Dim lTyp = Schrifttyp(aSchrift)
        Return String.Format("{0}-{1}-{2:00000}", lTyp.GetAttribute("prog"), lTyp.GetAttribute("block"), Zahl(aSchrift, "nummer"))
    End Function

    Public Function SchriftNetto(ByVal aSchrift As XmlElement) As Long
        Return Elemente("Position", aSchrift).Sum(Function(p) Zahl(p, "cent"))
    End Function

    Public Function IstUeberfaellig(ByVal aSchrift As XmlElement) As Boolean
        Return aSchrift.GetAttribute("bezahlt") <> "1" AndAlso Date.ParseExact(aSchrift.GetAttribute("faellig"), DatumsFormat, pInvariant) < Now
    End Function

    ''' <summary>Einseitiges PDF (Helvetica, WinAnsi) mit Anschrift, Positionen und Summen.</summary>
    Public Function SchriftAlsPdf(ByVal aSchrift As XmlElement) As Byte()
        Dim lKunde = KundeZuNummer(aSchrift.GetAttribute("pnr"))
        Dim lNetto = SchriftNetto(aSchrift)
        Dim lFaellig = Date.ParseExact(aSchrift.GetAttribute("faellig"), DatumsFormat, pInvariant)
        Dim lZeilen As New List(Of String) From {Firma("name") & ", " & Firma("zeile2") & ", " & Firma("zeile3"), ""}
        For i = 1 To 7
            If lKunde.GetAttribute("postaddressline" & i) <> "" Then lZeilen.Add(lKunde.GetAttribute("postaddressline" & i))
        Next
        lZeilen.AddRange({"", String.Format("Datum: {0:dd.MM.yyyy}    Kundennummer: {1}", Datum(aSchrift), lKunde.GetAttribute("pnr")), ""})
        For Each lPosition In Elemente("Position", aSchrift)
            lZeilen.Add(String.Format("Guthaben {0}: {1} EUR", KostenstelleBez(Zahl(lPosition, "kostenstelle")), Euro(Zahl(lPosition, "cent"))))
        Next
        lZeilen.AddRange({"", "Summe netto: " & Euro(lNetto) & " EUR", String.Format("MwSt {0} %: {1} EUR", MwStSatz(), Euro(MwSt(lNetto))),
                          "Gesamtbetrag: " & Euro(lNetto + MwSt(lNetto)) & " EUR", ""})
        If aSchrift.GetAttribute("bezahlt") = "1" Then
            lZeilen.Add("Bezahlt. Vielen Dank!")
        Else
            Dim lBank = Elemente("Bankverbindung").First()
            lZeilen.Add(String.Format("Zahlbar bis {0:dd.MM.yyyy} auf {1}, BLZ {2}, Konto {3}.", lFaellig, lBank.GetAttribute("bankbez"), lBank.GetAttribute("blz"), lBank.GetAttribute("kto")))
        End If

        Dim lInhalt As New StringBuilder("BT /F1 16 Tf 56 780 Td (" & PdfText(Schrifttyp(aSchrift).GetAttribute("bez") & " " & Schriftnummer(aSchrift)) & ") Tj /F1 10 Tf 14 TL 0 -30 Td")
        For Each lZeile In lZeilen
            lInhalt.Append(" (" & PdfText(lZeile) & ") Tj T*")
        Next
        lInhalt.Append(" ET")
        Dim lObjekte = {"<< /Type /Catalog /Pages 2 0 R >>",
                        "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                        "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 5 0 R >> >> /Contents 4 0 R >>",
                        "<< /Length " & lInhalt.Length & " >>" & vbLf & "stream" & vbLf & lInhalt.ToString() & vbLf & "endstream",
                        "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"}
        Dim lPdf As New StringBuilder("%PDF-1.4" & vbLf)
        Dim lPositionen As New List(Of Integer)
        For i = 0 To lObjekte.Length - 1
            lPositionen.Add(lPdf.Length)
            lPdf.Append(i + 1 & " 0 obj" & vbLf & lObjekte(i) & vbLf & "endobj" & vbLf)
        Next
        Dim lXref = lPdf.Length
        lPdf.Append("xref" & vbLf & "0 " & lObjekte.Length + 1 & vbLf & "0000000000 65535 f " & vbLf)
        For Each lPosition In lPositionen
            lPdf.Append(lPosition.ToString("0000000000") & " 00000 n " & vbLf)
        Next
        lPdf.Append("trailer" & vbLf & "<< /Size " & lObjekte.Length + 1 & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & lXref & vbLf & "%%EOF" & vbLf)
        ' Latin-1 schreibt ein Byte je Zeichen, daher stimmen die Längen und Offsets oben.
        Return Encoding.GetEncoding(28591).GetBytes(lPdf.ToString())
    End Function

    Private Function PdfText(ByVal aText As String) As String
        Return aText.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
    End Function

#End Region

End Module
