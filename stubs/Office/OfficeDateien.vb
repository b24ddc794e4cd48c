' Ersatz für Microsoft Office (Word/Excel) auf Rechnern ohne Office: liest .docx und .xlsx
' (Zip-Archive mit XML) und schreibt ein einfaches PDF (Schrift Helvetica, WinAnsi).

Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml

Namespace Microsoft.Office.Interop

    Friend Module OfficeDateien

#Region "Konstanten"
        Friend Const FeldAnfang As Char = ChrW(&HE000)    ' Marke für ein Seriendruckfeld im Absatz
        Friend Const FeldEnde As Char = ChrW(&HE001)
        Friend ReadOnly FeldMuster As New Regex(FeldAnfang & "(.*?)" & FeldEnde)

        Private Const mNsWord As String = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
        Private Const mNsExcel As String = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
        Private Const mNsBeziehung As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        ''' <summary>
        ''' Unlike Word's PDF export, which keeps the template's layout and fonts, each page here
        ''' holds at most 52 lines spaced 14 points apart from y = 790. The last baseline is at 790
        ''' − 51 × 14 = 76. Lines wrap after 88 characters, whatever the glyph widths.
        ''' </summary>
        Private Const mZeilenJeSeite As Integer = 52
        Private Const mZeichenJeZeile As Integer = 88
#End Region

#Region "Zip/XML"
        Private Function LiesXml(ByVal aZip As ZipArchive, ByVal aEintrag As String) As XmlDocument
            Dim eintrag As ZipArchiveEntry = aZip.GetEntry(aEintrag)
            If eintrag Is Nothing Then Return Nothing
            Dim doc As New XmlDocument
            Using s As Stream = eintrag.Open()
                doc.Load(s)
            End Using
            Return doc
        End Function

        Private Function OeffneZip(ByVal aPfad As String) As ZipArchive
            Return New ZipArchive(New FileStream(aPfad, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), ZipArchiveMode.Read)
        End Function
#End Region

#Region "Word-Dokument (.docx)"
        ''' <summary>Absätze aus word/document.xml; Seriendruckfelder (einfach oder zusammengesetzt) werden zu FeldAnfang &amp; Name &amp; FeldEnde.</summary>
        Friend Function LiesDocx(ByVal aPfad As String) As List(Of String)
            Dim absaetze As New List(Of String)
            Using zip As ZipArchive = OeffneZip(aPfad)
                Dim doc As XmlDocument = LiesXml(zip, "word/document.xml")
                Dim leser As New DocxLeser
                leser.Durchlaufe(doc.DocumentElement, absaetze)
            End Using
            Return absaetze
        End Function

        Private Function Feld(ByVal aBefehl As String, ByVal aErgebnis As String) As String
            ' Only MERGEFIELD codes become markers. Any other field, such as a date or IF field,
            ' keeps the result text stored in the template, whereas Word recalculates fields while
            ' merging.
            Dim m As Match = Regex.Match(aBefehl, "^\s*MERGEFIELD\s+(?:""([^""]+)""|(\S+))", RegexOptions.IgnoreCase)
            If Not m.Success Then Return aErgebnis
            Return FeldAnfang & m.Groups(1).Value & m.Groups(2).Value & FeldEnde
        End Function

        Private Class DocxLeser
            Private mText As New StringBuilder
            Private mBefehl As New StringBuilder
            Private mErgebnis As New StringBuilder
            Private mImFeld As Boolean
            Private mImErgebnis As Boolean

            Friend Sub Durchlaufe(ByVal aKnoten As XmlNode, ByVal aAbsaetze As List(Of String))
                For Each k As XmlNode In aKnoten.ChildNodes
                    If k.NamespaceURI <> mNsWord Then Continue For
                    Select Case k.LocalName
                        Case "p"
                            Durchlaufe(k, aAbsaetze)
                            ' Only text, tabs and breaks survive. Table cells become separate
                            ' paragraphs in document order, and formatting and images are dropped.
                            ' Headers and footers are lost too, since only word/document.xml is
                            ' read.
                            aAbsaetze.Add(mText.ToString)
                            mText.Clear()
                        Case "t", "tab", "br", "cr"
                            Dim text As String = If(k.LocalName = "t", k.InnerText, If(k.LocalName = "tab", vbTab, vbLf))
                            If Not mImFeld Then
                                mText.Append(text)
                            ElseIf mImErgebnis Then
                                mErgebnis.Append(text)
                            End If
                        Case "instrText"
                            mBefehl.Append(k.InnerText)
                        Case "fldSimple"
                            mText.Append(Feld(k.Attributes("instr", mNsWord).Value, k.InnerText))
                        Case "fldChar"
                            Select Case k.Attributes("fldCharType", mNsWord).Value
                                Case "begin"
                                    mImFeld = True : mImErgebnis = False
                                    mBefehl.Clear() : mErgebnis.Clear()
                                Case "separate"
                                    mImErgebnis = True
                                Case "end"
                                    mImFeld = False
                                    mText.Append(Feld(mBefehl.ToString, mErgebnis.ToString))
                            End Select
                        Case Else
                            Durchlaufe(k, aAbsaetze)
                    End Select
                Next
            End Sub
        End Class
#End Region

#Region "Excel-Tabelle (.xlsx)"
        ''' <summary>Zeilen des Tabellenblatts aTabelle (Zeile 0 = Feldnamen), Zellen als Text.</summary>
        Friend Function LiesXlsx(ByVal aPfad As String, ByVal aTabelle As String) As List(Of List(Of String))
            Dim zeilen As New List(Of List(Of String))
            Using zip As ZipArchive = OeffneZip(aPfad)
                Dim ns As New XmlNamespaceManager(New NameTable)
                ns.AddNamespace("x", mNsExcel)
                ns.AddNamespace("r", mNsBeziehung)
                ns.AddNamespace("b", "http://schemas.openxmlformats.org/package/2006/relationships")

                '--- Blatt über den Namen und die Beziehung finden
                Dim mappe As XmlDocument = LiesXml(zip, "xl/workbook.xml")
                Dim blatt As XmlElement = Nothing
                For Each b As XmlElement In mappe.SelectNodes("//x:sheets/x:sheet", ns)
                    If String.Equals(b.GetAttribute("name"), aTabelle, StringComparison.OrdinalIgnoreCase) Then blatt = b
                Next
                If blatt Is Nothing Then Throw New ArgumentException(String.Format("Die Tabelle '{0}' gibt es in {1} nicht.", aTabelle, aPfad))
                Dim rels As XmlDocument = LiesXml(zip, "xl/_rels/workbook.xml.rels")
                Dim ziel As String = CType(rels.SelectSingleNode(String.Format("//b:Relationship[@Id='{0}']", blatt.GetAttribute("id", mNsBeziehung)), ns), XmlElement).GetAttribute("Target")
                ziel = If(ziel.StartsWith("/"), ziel.Substring(1), "xl/" & ziel)

                '--- gemeinsame Zeichenfolgen (ohne Lautschrift rPh)
                Dim texte As New List(Of String)
                Dim gemeinsam As XmlDocument = LiesXml(zip, "xl/sharedStrings.xml")
                If gemeinsam IsNot Nothing Then
                    For Each si As XmlNode In gemeinsam.SelectNodes("//x:si", ns)
                        Dim sb As New StringBuilder
                        For Each t As XmlNode In si.SelectNodes(".//x:t[not(ancestor::x:rPh)]", ns)
                            sb.Append(t.InnerText)
                        Next
                        texte.Add(sb.ToString)
                    Next
                End If

                '--- Zeilen und Zellen
                For Each zeile As XmlNode In LiesXml(zip, ziel).SelectNodes("//x:sheetData/x:row", ns)
                    Dim werte As New List(Of String)
                    For Each zelle As XmlElement In zeile.SelectNodes("x:c", ns)
                        Dim spalte As Integer = werte.Count
                        Dim bezug As String = Regex.Match(zelle.GetAttribute("r"), "^[A-Z]+").Value
                        If bezug.Length > 0 Then
                            spalte = 0
                            For Each c As Char In bezug
                                spalte = spalte * 26 + (AscW(c) - 64)
                            Next
                            spalte -= 1
                        End If
                        Dim v As XmlNode = zelle.SelectSingleNode("x:v", ns)
                        Dim wert As String = If(v Is Nothing, String.Empty, v.InnerText)
                        ' Cell styles are not read, so a date comes out as its stored serial
                        ' number rather than as a date, as Word's Excel source would show it.
                        ' Numbers are reformatted with the current culture, so 1.5 becomes "1,5"
                        ' under German settings.
                        Select Case zelle.GetAttribute("t")
                            Case "s"
                                wert = texte(CInt(wert))
                            Case "inlineStr"
                                wert = zelle.SelectSingleNode("x:is", ns).InnerText
                            Case "", "n"
                                Dim zahl As Double
                                If Double.TryParse(wert, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, zahl) Then wert = zahl.ToString
                        End Select
                        While werte.Count <= spalte
                            werte.Add(String.Empty)
                        End While
                        werte(spalte) = wert
                    Next
                    If werte.Count > 0 Then zeilen.Add(werte)
                Next
            End Using
            If zeilen.Count = 0 Then zeilen.Add(New List(Of String))
            Return zeilen
        End Function
#End Region

#Region "PDF"
        ''' <summary>Schreibt ein PDF: je Eintrag aus aSeiten mindestens eine A4-Seite, Absätze umbrochen.</summary>
        Friend Sub SchreibePdf(ByVal aPfad As String, ByVal aSeiten As List(Of List(Of String)))
            '--- Absätze in Zeilen umbrechen und auf Seiten verteilen
            Dim seiten As New List(Of List(Of String))
            For Each absaetze As List(Of String) In aSeiten
                Dim seite As New List(Of String)
                seiten.Add(seite)
                For Each absatz As String In absaetze
                    For Each zeile As String In absatz.Replace(vbTab, "    ").Split(ChrW(10))
                        Do
                            Dim laenge As Integer = zeile.Length
                            If laenge > mZeichenJeZeile Then
                                laenge = zeile.LastIndexOf(" "c, mZeichenJeZeile)
                                If laenge <= 0 Then laenge = mZeichenJeZeile
                            End If
                            If seite.Count >= mZeilenJeSeite Then
                                seite = New List(Of String)
                                seiten.Add(seite)
                            End If
                            seite.Add(zeile.Substring(0, laenge))
                            zeile = zeile.Substring(laenge).TrimStart(" "c)
                        Loop While zeile.Length > 0
                    Next
                Next
            Next

            '--- Objekte: 1 Katalog, 2 Seitenbaum, 3 Schrift, dann je Seite Seite und Inhalt
            Dim ansi As Encoding = Encoding.GetEncoding(1252)
            Dim objekte As New List(Of Byte())
            Dim kinder As New StringBuilder
            For i As Integer = 0 To seiten.Count - 1
                kinder.AppendFormat("{0} 0 R ", 4 + 2 * i)
            Next
            objekte.Add(ansi.GetBytes("<< /Type /Catalog /Pages 2 0 R >>"))
            objekte.Add(ansi.GetBytes(String.Format("<< /Type /Pages /Kids [{0}] /Count {1} >>", kinder.ToString.TrimEnd, seiten.Count)))
            ' The standard Helvetica with WinAnsi encoding is referenced and no font is embedded.
            ' Characters outside Windows-1252 therefore come out as the encoder's replacement
            ' character.
            objekte.Add(ansi.GetBytes("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"))
            For i As Integer = 0 To seiten.Count - 1
                Dim inhalt As New StringBuilder("BT /F1 11 Tf 14 TL 56 790 Td" & vbLf)
                For Each zeile As String In seiten(i)
                    inhalt.Append("(").Append(zeile.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")).Append(") Tj T*" & vbLf)
                Next
                inhalt.Append("ET")
                Dim strom As Byte() = ansi.GetBytes(inhalt.ToString)
                objekte.Add(ansi.GetBytes(String.Format("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents {0} 0 R >>", 5 + 2 * i)))
                objekte.Add(ansi.GetBytes(String.Format("<< /Length {0} >>" & vbLf & "stream" & vbLf, strom.Length)).Concat(strom).Concat(ansi.GetBytes(vbLf & "endstream")).ToArray)
            Next

            '--- Datei mit Querverweistabelle schreiben
            Using datei As New FileStream(aPfad, FileMode.Create, FileAccess.Write)
                Dim schreibe = Sub(aText As String)
                                   Dim b As Byte() = ansi.GetBytes(aText)
                                   datei.Write(b, 0, b.Length)
                               End Sub
                Dim positionen As New List(Of Long)
                schreibe("%PDF-1.4" & vbLf)
                For i As Integer = 0 To objekte.Count - 1
                    positionen.Add(datei.Position)
                    schreibe(String.Format("{0} 0 obj" & vbLf, i + 1))
                    datei.Write(objekte(i), 0, objekte(i).Length)
                    schreibe(vbLf & "endobj" & vbLf)
                Next
                Dim xref As Long = datei.Position
                schreibe(String.Format("xref" & vbLf & "0 {0}" & vbLf & "0000000000 65535 f " & vbLf, objekte.Count + 1))
                For Each p As Long In positionen
                    schreibe(p.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                schreibe(String.Format("trailer" & vbLf & "<< /Size {0} /Root 1 0 R >>" & vbLf & "startxref" & vbLf & "{1}" & vbLf & "%%EOF" & vbLf, objekte.Count + 1, xref))
            End Using
        End Sub
#End Region

    End Module

End Namespace
