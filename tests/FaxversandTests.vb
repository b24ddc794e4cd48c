Imports System.IO
Imports System.Reflection
Imports ClientTerminal.AppService.Forms.FaxVersand.Transporter
Imports ClientTerminal.AppService.JobService.Faxversand

''' <summary>
''' Die Aufgaben von frmFaxversand: PDFs mit Faxnummer hinzufügen (frmFaxnummer), Nummer einer Zeile
''' ändern, Entfernen, Listenansicht, Speichern und Öffnen (.ctmFax), Exportieren, Serienfaxe aus Word,
''' Ziehen und Ablegen, Senden, Schließen und F1.
''' </summary>
Public Class FaxversandTests
    Implements IDisposable

#Region "Hilfen"

    ''' <summary>
    ''' Both numbers use the "+country area number" form with spaces; the rejection test refuses a
    ''' missing plus, a zero after the country code and a number without spaces, so replacements
    ''' must keep this shape.
    ''' </summary>
    Private Const cNummer1 As String = "+49 30 1234567"
    Private Const cNummer2 As String = "+49 89 7654321"
    ''' <summary>
    ''' Each test gets its own folder, because xUnit builds a new instance per test and every
    ''' instance draws a fresh GUID without hyphens; PDFs from repeated or parallel runs therefore
    ''' never meet.
    ''' </summary>
    Private ReadOnly mOrdner As String = Path.Combine(Path.GetTempPath(), "FaxversandTests", Guid.NewGuid().ToString("N"))

    Sub New()
        ' The server is prepared before the folder exists and before any form is built; every test
        ' then logs in separately through Testumgebung.Anmelden.
        Testumgebung.StelleServerBereit()
        Directory.CreateDirectory(mOrdner)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete removes every PDF and saved job written under mOrdner; files the
        ' tests write elsewhere, such as the CSV in Documents or the mail-merge output, are
        ' deleted by those tests themselves.
        Directory.Delete(mOrdner, True)
    End Sub

    Private Shared Function NeuesFormular() As frmFaxversand
        ' The form gets its own login and is shown at once, so Visible starts out True for the
        ' close test and clicks reach a live window.
        Dim lForm As New frmFaxversand(Testumgebung.Anmelden())
        lForm.Show()
        Return lForm
    End Function

    ''' <summary>Führt aAktion aus und gibt in jedem dabei geöffneten frmFaxnummer aNummer ein.</summary>
    Private Shared Sub MitFaxnummer(ByVal aNummer As String, ByVal aAktion As Action)
        ' The handler fills the number field and clicks accept in the dialog that aAktion opens,
        ' whether that comes from the file dialog, a double click, a drop or the mail merge.
        Testumgebung.MitFormular(Of frmFaxnummer)(Sub(aDialog)
                                                      aDialog.mTxtFaxnummer.Text = aNummer
                                                      aDialog.mBtnUebernehmen.PerformClick()
                                                  End Sub, aAktion, True)
    End Sub

    ''' <summary>"PDF hinzufügen": die Dateien aPfade in einem Dateidialog, alle mit der Faxnummer aNummer.</summary>
    Private Shared Sub Hinzufuegen(ByVal aForm As frmFaxversand, ByVal aNummer As String, ByVal ParamArray aPfade() As String)
        ' Each path is wrapped in double quotes and the paths are joined with spaces, e.g. "a.pdf"
        ' "b.pdf", the way a multi-select file dialog reports them; the open click runs inside
        ' MitFaxnummer, so the number prompt that follows receives aNummer.
        MitFaxnummer(aNummer, Sub() Testumgebung.MitDatei(aForm.mOpenFileDialog, String.Join(" ", aPfade.Select(Function(p) """" & p & """")), Sub() aForm.mCmbOpenFile.PerformClick()))
    End Sub

    Private Shared Function FaxGuthaben() As Double
        ' The send tests read this before and after sending, and compare it with the euro costs in
        ' the list times 100, so this value moves in cents.
        Return New clsFaxversand().GetCurrentBudget(Testumgebung.Anmelden())
    End Function

    ''' <summary>Bestellt Fax-Guthaben nach (wie frmBudget), wenn weniger als 10 EUR übrig sind; Senden braucht mehr als MinBudget.</summary>
    Private Shared Sub GuthabenSicherstellen()
        ' Given that cent scale, 1000 is 10 EUR, the same amount that is ordered below, so the
        ' top-up is requested only when the balance is lower.
        If FaxGuthaben() >= 1000 Then Exit Sub
        Dim lListe As New Xml.XmlDocument
        ' A single row orders the top-up; the KostenstelleEnum value 2 is passed exactly as it
        ' stands.
        lListe.LoadXml("<root><row KostenstelleEnum=""2"" NewBudget=""1000"" /></root>")
        Dim lPartner As New ClientTerminal.Schnittstelle.WebService.AppService.Partner.clsPartner
        lPartner.CreateBudget(Testumgebung.Anmelden(), lListe.DocumentElement)
    End Sub

#End Region

    <Fact>
    Public Sub PDFs_hinzufuegen_mit_Faxnummer_je_Dateidialog()
        ' Using closes the form at the end of each test, so no window survives to disturb later
        ' Application.OpenForms lookups such as the Single() in the F1 test.
        Using lForm As frmFaxversand = NeuesFormular()
            Dim lPdf3 As String = Testumgebung.Pdf(mOrdner, "drei.pdf", 3)
            ' Two files come from one dialog and one from a second dialog; rows keep the order
            ' they were added in, and one number covers every file of a dialog.
            Hinzufuegen(lForm, cNummer1, Testumgebung.Pdf(mOrdner, "eins.pdf", 1), lPdf3)
            Hinzufuegen(lForm, cNummer2, Testumgebung.Pdf(mOrdner, "zwei.pdf", 1))

            Assert.Equal({"eins.pdf", "drei.pdf", "zwei.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1))
            Assert.Equal({cNummer1, cNummer1, cNummer2}, Testumgebung.Spalte(lForm.mListFiles, 2))
            ' The page text changes with the count: 1 gives "1 Seite" and 3 gives "3 Seiten".
            Assert.Equal({"1 Seite", "3 Seiten", "1 Seite"}, Testumgebung.Spalte(lForm.mListFiles, 3))
            ' The size is the byte count divided by 1024, rounded to three places, with " KB"
            ' appended; 2048 bytes would give "2 KB".
            Assert.Equal(Math.Round(New FileInfo(lPdf3).Length / 1024, 3) & " KB", Testumgebung.Spalte(lForm.mListFiles, 5)(1))
            Assert.Equal(Testumgebung.Anzahl("3", "Dokumente"), lForm.mLblFileReportInfo.Text)
        End Using
    End Sub

    ''' <summary>frmFaxnummer hält bei einer ungültigen Nummer still offen und übernimmt nur eine gültige.</summary>
    <Fact>
    Public Sub Falsche_Faxnummer_wird_abgewiesen()
        Dim lEmpfaenger As New FaxEmpfaenger
        Using lDialog As New frmFaxnummer(Testumgebung.Anmelden(), lEmpfaenger)
            lDialog.Show()
            ' Every refused value must leave the dialog open and the recipient's number still
            ' Nothing, so a bad entry never reaches the caller.
            For Each lFalsch As String In {"030 1234567", "+49 030 1234567", "+49301234567", "x"}
                lDialog.mTxtFaxnummer.Text = lFalsch
                lDialog.mBtnUebernehmen.PerformClick()
                Assert.True(lDialog.Visible, lFalsch)
                Assert.Null(lEmpfaenger.FaxnummerEmpfaenger)
            Next
            lDialog.mTxtFaxnummer.Text = cNummer1
            lDialog.mBtnUebernehmen.PerformClick()
            ' A valid entry hides the dialog and writes the number into the FaxEmpfaenger given to
            ' the constructor, which is where the caller reads the result.
            Assert.False(lDialog.Visible)
            Assert.Equal(cNummer1, lEmpfaenger.FaxnummerEmpfaenger)
        End Using
    End Sub

    <Fact>
    Public Sub Doppelklick_aendert_die_Faxnummer_der_Zeile()
        Using lForm As frmFaxversand = NeuesFormular()
            Hinzufuegen(lForm, cNummer1, Testumgebung.Pdf(mOrdner, "a.pdf", 1), Testumgebung.Pdf(mOrdner, "b.pdf", 1))
            ' Only the second row is selected, so the double click must change that row alone, and
            ' row 0 keeps cNummer1.
            lForm.mListFiles.Items(1).Selected = True
            ' OnDoubleClick is a protected Control method, so Testumgebung.Aufrufen calls it by
            ' name.
            MitFaxnummer(cNummer2, Sub() Testumgebung.Aufrufen(lForm.mListFiles, "OnDoubleClick", EventArgs.Empty))
            Assert.Equal({cNummer1, cNummer2}, Testumgebung.Spalte(lForm.mListFiles, 2))
        End Using
    End Sub

    ''' <summary>Entfernen und die Entf-Taste fragen nach und nehmen die markierten Zeilen aus dem Auftrag.</summary>
    <Fact>
    Public Sub Entfernen_nimmt_markierte_Zeilen_aus_dem_Auftrag()
        Using lForm As frmFaxversand = NeuesFormular()
            Hinzufuegen(lForm, cNummer1, Testumgebung.Pdf(mOrdner, "a.pdf", 1), Testumgebung.Pdf(mOrdner, "b.pdf", 1), Testumgebung.Pdf(mOrdner, "c.pdf", 1), Testumgebung.Pdf(mOrdner, "d.pdf", 1))
            ' PruefeEntfernen receives the count label as well as the list and the button, so
            ' removal must keep the "n Dokumente" text in step with the rows.
            Testumgebung.PruefeEntfernen(lForm.mListFiles, lForm.mBtnEntfernen, lForm.mLblFileReportInfo)
        End Using
    End Sub

    <Fact>
    Public Sub Listenansicht_wechselt_zwischen_Icons_und_Details()
        Using lForm As frmFaxversand = NeuesFormular()
            Testumgebung.PruefeListenansicht(lForm.mListFiles, lForm.mCbListViewStyle)
        End Using
    End Sub

    ''' <summary>
    ''' Ein leerer Auftrag wird nicht gespeichert. Öffnen ersetzt den Auftrag durch den gespeicherten; was
    ''' danach hinzukommt, landet in diesem und bringt keine früheren Zeilen zurück.
    ''' </summary>
    <Fact>
    Public Sub Gespeicherter_Auftrag_laedt_mit_Dateien_und_Faxnummern()
        Dim lPfad As String = Path.Combine(mOrdner, "auftrag.ctmFax")
        Using lForm As frmFaxversand = NeuesFormular()
            ' The first save runs on an empty list and must produce exactly this one message, made
            ' of two resource texts joined by a newline.
            Assert.Equal({String.Format("{1}{0}{2}", Environment.NewLine, ClientTerminal.My.Resources.Messages.FaxAuftragVervollstaendigen_MsgText, ClientTerminal.My.Resources.Messages.JobErneutStarten_MsgText)},
                         Testumgebung.MitDatei(lForm.mSaveFileDialog, lPfad, Sub() lForm.mBtnSave.PerformClick(), True))
            Hinzufuegen(lForm, cNummer1, Testumgebung.Pdf(mOrdner, "a.pdf", 1))
            Hinzufuegen(lForm, cNummer2, Testumgebung.Pdf(mOrdner, "b.pdf", 3))
            ' With two rows the same path saves, shows one confirmation and writes the file that
            ' is opened below.
            Assert.Equal({"Fax-Auftrag erfolgreich gespeichert."}, Testumgebung.MitDatei(lForm.mSaveFileDialog, lPfad, Sub() lForm.mBtnSave.PerformClick()))
            ' c.pdf is added after the save, so it is not in the file; opening must drop it rather
            ' than merge it in.
            Hinzufuegen(lForm, cNummer1, Testumgebung.Pdf(mOrdner, "c.pdf", 1))

            ' Opening replaces the whole list, so only a and b come back, each with its own number
            ' and page count.
            Testumgebung.MitDatei(lForm.mOpenFileDialog, lPfad, Sub() lForm.mBtnOeffnen.PerformClick())
            Assert.Equal({"a.pdf", "b.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1))
            Assert.Equal({cNummer1, cNummer2}, Testumgebung.Spalte(lForm.mListFiles, 2))
            Assert.Equal({"1 Seite", "3 Seiten"}, Testumgebung.Spalte(lForm.mListFiles, 3))

            lForm.mListFiles.Items(0).Selected = True
            lForm.mListFiles.Items(1).Selected = True
            ' Removing both loaded rows, confirmed with Yes, empties the list; after that only
            ' d.pdf may appear, neither the loaded rows nor the earlier c.pdf.
            Testumgebung.MitDialogen(Sub() lForm.mBtnEntfernen.PerformClick(), DialogResult.Yes)
            Hinzufuegen(lForm, cNummer2, Testumgebung.Pdf(mOrdner, "d.pdf", 1))
            Assert.Equal({"d.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1))
        End Using
    End Sub

    ''' <summary>Der Office-Ersatz schreibt die Excel-Tabelle als CSV in den Dokumente-Ordner.</summary>
    <Fact>
    Public Sub Export_traegt_die_Faxnummer()
        ' The export writes to the user's Documents folder rather than mOrdner, so the test finds
        ' its own report by name pattern and write time.
        Dim lDokumente As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Going one second back lets a file written right at the start still count, while older
        ' reports in Documents are filtered out.
        Dim lSeit As Date = Now.AddSeconds(-1)
        Using lForm As frmFaxversand = NeuesFormular()
            Dim lPdf As String = Testumgebung.Pdf(mOrdner, "export.pdf", 3)
            Hinzufuegen(lForm, cNummer2, lPdf)
            ' The export dialog handler picks Excel, exports and closes; clicking export on the
            ' main form must not raise any message box.
            Testumgebung.MitFormular(Of frmExport)(Sub(aExport)
                                                       aExport.mcbExportFormat.SelectedValue = CInt(ClientTerminal.Common.Enumeration.Exporttyp.Excel)
                                                       aExport.mBtnExportieren.PerformClick()
                                                       aExport.Close()
                                                   End Sub, Sub() Assert.Empty(Testumgebung.MitDialogen(Sub() lForm.mBtnExportieren.PerformClick())))

            ' Single() fails if no matching report, or more than one, was written since lSeit.
            Dim lCsv As String = New DirectoryInfo(lDokumente).GetFiles("Report vom*.csv").Where(Function(f) f.LastWriteTime >= lSeit).Single().FullName
            Dim lZeilen() As String = File.ReadAllLines(lCsv)
            ' The header line is compared after a leading U+FEFF byte order mark is stripped; it
            ' holds the eight resource column titles joined by semicolons.
            Assert.Equal(String.Join(";", {ClientTerminal.My.Resources.Forms.frmPrepare_AbsoluterPfad, ClientTerminal.My.Resources.Forms.frmPrepare_Pdf, ClientTerminal.My.Resources.Forms.frmPrepare_Faxnummer,
                                           ClientTerminal.My.Resources.Forms.frmPrepare_PdfPages, ClientTerminal.My.Resources.Forms.frmPrepare_PdfCreated, ClientTerminal.My.Resources.Forms.frmPrepare_PdfSize,
                                           ClientTerminal.My.Resources.Forms.frmPrepare_Sendekosten, ClientTerminal.My.Resources.Forms.frmPrepare_SendeStatus}), lZeilen(0).TrimStart(ChrW(&HFEFF)))
            ' Only the first four fields are fixed; date, size, cost and status vary, so the line
            ' is checked with StartsWith.
            Assert.StartsWith(String.Join(";", {lPdf, "export.pdf", cNummer2, "3 Seiten"}) & ";", lZeilen(1))
            ' One header plus one data row, because exactly one PDF was in the job.
            Assert.Equal(2, lZeilen.Length)
            ' Dispose only clears mOrdner, so the report in Documents is removed here.
            File.Delete(lCsv)
        End Using
    End Sub

    ''' <summary>Die Serienbrief-Vorbereitung macht je Datensatz ein PDF; alle bekommen eine erfragte Faxnummer.</summary>
    <Fact>
    Public Sub Serienfaxe_aus_Word_kommen_mit_Faxnummer_in_den_Auftrag()
        Using lForm As frmFaxversand = NeuesFormular()
            Hinzufuegen(lForm, cNummer1, Testumgebung.Pdf(mOrdner, "vorher.pdf", 1))
            ' The mail merge runs over two records with the prompts answered Yes, then OK; the
            ' number prompt gives cNummer2 to every generated PDF.
            Testumgebung.MitSerienbrief(mOrdner, "Fax an ", {"Meier", "Schulze"}, Sub() MitFaxnummer(cNummer2, Sub() Testumgebung.MitDialogen(Sub() lForm.mCmbSerialPrintPreparer.PerformClick(), DialogResult.Yes, DialogResult.OK)))

            Assert.Equal("vorher.pdf", Testumgebung.Spalte(lForm.mListFiles, 1)(0))
            ' Generated files are named by record index, 0.pdf and 1.pdf, in no fixed order, so
            ' they are sorted; the earlier row stays first.
            Assert.Equal({"0.pdf", "1.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1).Skip(1).OrderBy(Function(s) s).ToArray())
            Assert.Equal({cNummer1, cNummer2, cNummer2}, Testumgebung.Spalte(lForm.mListFiles, 2))
            Assert.Equal(Testumgebung.Anzahl("3", "Dokumente"), lForm.mLblFileReportInfo.Text)
            ' Column 0 holds the full path; the generated PDFs sit in a folder outside mOrdner,
            ' which is deleted here.
            Directory.Delete(Path.GetDirectoryName(Testumgebung.Spalte(lForm.mListFiles, 0)(1)), True)
        End Using
    End Sub

    <Fact>
    Public Sub Abgelegte_Dateien_kommen_mit_Faxnummer_in_den_Auftrag()
        Using lForm As frmFaxversand = NeuesFormular()
            ' A FileDrop with two paths stands for files dragged in from the file system.
            Dim lDaten As New DataObject(DataFormats.FileDrop, {Testumgebung.Pdf(mOrdner, "a.pdf", 1), Testumgebung.Pdf(mOrdner, "b.pdf", 3)})
            Dim lZiehen As New DragEventArgs(lDaten, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
            ' OnDragOver must set Effect to Copy for these files, or the drop would be refused.
            Testumgebung.Aufrufen(lForm.mListFiles, "OnDragOver", lZiehen)
            Assert.Equal(DragDropEffects.Copy, lZiehen.Effect)

            ' The same event args go to OnDragDrop; dropped files pass through the number prompt
            ' just like files from the dialog.
            MitFaxnummer(cNummer2, Sub() Testumgebung.Aufrufen(lForm.mListFiles, "OnDragDrop", lZiehen))
            Assert.Equal({"a.pdf", "b.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1))
            Assert.Equal({cNummer2, cNummer2}, Testumgebung.Spalte(lForm.mListFiles, 2))
        End Using
    End Sub

    ''' <summary>
    ''' Vier Faxe an zwei Nummern: nach der Rückfrage zum langen Auftrag werden alle gesendet; Zeilen,
    ''' Kosten, Zusammenfassung, Auftragswert und neues Guthaben stimmen, auch nach einem Neuaufbau der Liste.
    ''' </summary>
    <Fact>
    Public Sub Vier_Faxe_an_zwei_Nummern_werden_gesendet()
        ' The top-up comes first, because sending needs a balance above the minimum.
        GuthabenSicherstellen()
        Dim lVorher As Double = FaxGuthaben()
        Using lForm As frmFaxversand = NeuesFormular()
            Hinzufuegen(lForm, cNummer1, Testumgebung.Pdf(mOrdner, "a.pdf", 1), Testumgebung.Pdf(mOrdner, "b.pdf", 3))
            Hinzufuegen(lForm, cNummer2, Testumgebung.Pdf(mOrdner, "c.pdf", 1), Testumgebung.Pdf(mOrdner, "d.pdf", 3))

            ' With four documents the send first asks about a long job, answered Yes, and then
            ' shows a summary.
            Dim lTexte = Testumgebung.MitDialogen(Sub() lForm.mCmbStartSendProcess.PerformClick(), DialogResult.Yes)

            ' Exactly two texts are expected: the long-job question with count 4, then the summary
            ' stating 4 sent and 4 transmitted.
            Assert.Equal({String.Format(ClientTerminal.My.Resources.Messages.LangerJob_MsgText, Environment.NewLine, 4),
                          String.Format(ClientTerminal.My.Resources.Messages.Briefversand_MehrereDokumenteVersendet_MsgText, 4) & Environment.NewLine &
                          String.Format(ClientTerminal.My.Resources.Messages.Briefversand_MehrereDokumenteDavonUebermittelt, 4)}, lTexte)
            Assert.All(lForm.mListFiles.Items.Cast(Of ListViewItem), Sub(i) Assert.Equal(Drawing.Color.DarkGreen, i.ForeColor))
            ' The status column combines the page text, "übermittelt an" and the row's own number.
            Assert.Equal({"1 Seite übermittelt an " & cNummer1, "3 Seiten übermittelt an " & cNummer1, "1 Seite übermittelt an " & cNummer2, "3 Seiten übermittelt an " & cNummer2}, Testumgebung.Spalte(lForm.mListFiles, 7))
            Dim lKosten() As Double = Testumgebung.Spalte(lForm.mListFiles, 6).Select(Function(k) Testumgebung.Euro(k)).ToArray()
            ' Cost grows with the page count: the 3-page fax costs three times the 1-page one, to
            ' six decimals.
            Assert.Equal(lKosten(0) * 3, lKosten(1), 6)
            Dim lSumme As Double = lKosten.Sum()
            ' The balance falls by the euro total times 100; e.g. costs of 0.10, 0.30, 0.10 and
            ' 0.30 EUR total 0.80 and take 80 off the balance.
            Assert.Equal(lVorher - lSumme * 100, FaxGuthaben(), 6)
            Assert.Equal(String.Format(ClientTerminal.My.Resources.Forms.frmPrepareOrder_Auftragswert, lSumme.ToString("0.00")), lForm.mlblGesamtVersandkosten.Text)
            ' The balance label shows the new balance times 0.01 in euros, formatted N2.
            Assert.Contains(String.Format(ClientTerminal.My.Resources.Forms.Text_Euroformat, ((lVorher - lSumme * 100) * 0.01).ToString("N2")), lForm.mLblGuthaben.Text)

            ' The costs are kept before the last row is removed; the list is rebuilt, and the
            ' remaining rows must show the same costs afterwards.
            Dim lSpalte6() As String = Testumgebung.Spalte(lForm.mListFiles, 6)
            lForm.mListFiles.Items(3).Selected = True
            Testumgebung.MitDialogen(Sub() lForm.mBtnEntfernen.PerformClick(), DialogResult.Yes)
            Assert.Equal(lSpalte6.Take(3).ToArray(), Testumgebung.Spalte(lForm.mListFiles, 6))
        End Using
    End Sub

    ''' <summary>
    ''' Eine fehlende Datei wird übersprungen, eine vom Dienst abgelehnte rot gezeigt: jedes Ergebnis steht
    ''' in der Zeile seiner Datei, gezählt und berechnet werden nur die übermittelten.
    ''' </summary>
    <Fact>
    Public Sub Fehlende_und_abgelehnte_Datei_stehen_in_ihrer_Zeile()
        GuthabenSicherstellen()
        Dim lVorher As Double = FaxGuthaben()
        Using lForm As frmFaxversand = NeuesFormular()
            Dim lFehlt As String = Testumgebung.Pdf(mOrdner, "fehlt.pdf", 1)
            Dim lKaputt As String = Testumgebung.Pdf(mOrdner, "kaputt.pdf", 1)
            Hinzufuegen(lForm, cNummer1, lFehlt, lKaputt, Testumgebung.Pdf(mOrdner, "gut.pdf", 3))
            ' fehlt.pdf is deleted and kaputt.pdf overwritten with text only after both were
            ' added, so they pass the add step and fail only when sent.
            File.Delete(lFehlt)
            File.WriteAllText(lKaputt, "kein PDF")

            ' No answers are given; with three rows no long-job question appears, only the
            ' summary.
            Dim lTexte = Testumgebung.MitDialogen(Sub() lForm.mCmbStartSendProcess.PerformClick())

            ' The missing file is not counted: 2 sent, of which one was transmitted and one was
            ' not.
            Assert.Equal({String.Format(ClientTerminal.My.Resources.Messages.Briefversand_MehrereDokumenteVersendet_MsgText, 2) & Environment.NewLine &
                          ClientTerminal.My.Resources.Messages.Briefversand_EinDokumentDavonUebermittelt & Environment.NewLine &
                          ClientTerminal.My.Resources.Messages.Briefversand_EinDokumentDavonNichtUebermittelt}, lTexte)
            ' Each result stays in its own row: " -" for the missing file, the service's message
            ' for the broken one, and the transmitted text for the good one.
            Assert.Equal({" -", "Die Datei enthält keine erkennbaren PDF-Seiten.", "3 Seiten übermittelt an " & cNummer1}, Testumgebung.Spalte(lForm.mListFiles, 7))
            ' Skip(1) leaves out the missing file's row; the refused file is dark red and the sent
            ' file dark green.
            Assert.Equal({Drawing.Color.DarkRed, Drawing.Color.DarkGreen}, lForm.mListFiles.Items.Cast(Of ListViewItem).Skip(1).Select(Function(i) i.ForeColor).ToArray())
            ' The third row's cost is parsed after the € sign is removed; CDbl reads it in the
            ' current culture.
            Dim lKosten As Double = CDbl(Testumgebung.Spalte(lForm.mListFiles, 6)(2).Replace("€", ""))
            ' Only the transmitted file is charged, times 100 as in the four-fax test.
            Assert.Equal(lVorher - lKosten * 100, FaxGuthaben(), 6)
        End Using
    End Sub

    ''' <summary>Schließen fragt bei Zeilen in der Liste nach; Nein lässt das Formular offen.</summary>
    <Fact>
    Public Sub Schliessen_fragt_bei_offenem_Auftrag_nach()
        Using lForm As frmFaxversand = NeuesFormular()
            Hinzufuegen(lForm, cNummer1, Testumgebung.Pdf(mOrdner, "a.pdf", 1))
            ' Closing with one row asks a question that includes the count 1; No keeps the form
            ' visible, and Yes then closes it.
            Assert.Equal({String.Format(ClientTerminal.My.Resources.Messages.SendenNichtStarten_MsgText, Environment.NewLine, 1)},
                         Testumgebung.MitDialogen(Sub() lForm.mCmbAbbrechen.PerformClick(), DialogResult.No))
            Assert.True(lForm.Visible)
            Testumgebung.MitDialogen(Sub() lForm.mCmbAbbrechen.PerformClick(), DialogResult.Yes)
            Assert.False(lForm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub F1_zeigt_die_Fax_Hilfe()
        ' The chosen help topic is read by reflection from frmHelper's non-public instance field
        ' mRequestedHelpPageEnum.
        Dim lThemaFeld = GetType(frmHelper).GetField("mRequestedHelpPageEnum", BindingFlags.Instance Or BindingFlags.NonPublic)
        Using lForm As frmFaxversand = NeuesFormular(), lDialog As New frmFaxnummer(Testumgebung.Anmelden(), New FaxEmpfaenger)
            lDialog.Show()
            ' F1 on the main list and on the number dialog's text field must both open help on the
            ' Faxsenden topic.
            For Each lControl As Control In {lForm.mListFiles, lDialog.mTxtFaxnummer}
                Testumgebung.Taste(lControl, Keys.F1)
                ' Single() requires exactly one help window to be open, so each one is closed
                ' before the next key press.
                Dim lHilfe As frmHelper = Application.OpenForms.OfType(Of frmHelper)().Single()
                Assert.Equal(ClientTerminal.Common.Enumeration.HelpPage.Faxsenden, lThemaFeld.GetValue(lHilfe))
                lHilfe.Close()
            Next
        End Using
    End Sub

End Class
