Imports System.IO
Imports ClientTerminal.AppService.JobService.Briefversand

''' <summary>
''' Die Aufgaben von frmBriefversand: PDFs hinzufügen (Dateidialog, Ziehen und Ablegen), Öffnen per
''' Doppelklick, Entfernen (Knopf, Entf), Listenansicht, Speichern und Öffnen (.ctmLetter), Exportieren
''' (Excel, XML), Serienbriefe aus Word, Senden mit frmBriefversandParameter und lokalem Druck, Schließen.
''' </summary>
Public Class BriefversandTests

#Region "Hilfen"

    ''' <summary>
    ''' A unique folder per test instance keeps files of different tests apart; the constructor
    ''' creates it.
    ''' </summary>
    Private ReadOnly mOrdner As String = Path.Combine(Path.GetTempPath(), "BriefversandTests", Guid.NewGuid().ToString("N"))

    Sub New()
        Testumgebung.StelleServerBereit()
        Directory.CreateDirectory(mOrdner)
    End Sub

    ''' <summary>
    ''' Each form gets a fresh default login and is shown before use, so its Load handling has run
    ''' when the test acts.
    ''' </summary>
    Private Shared Function NeuesFormular() As frmBriefversand
        Dim lForm As New frmBriefversand(Testumgebung.Anmelden())
        lForm.Show()
        Return lForm
    End Function

    ''' <summary>"PDF hinzufügen": die Dateien aPfade in einem Dateidialog; gibt die MessageBox-Texte zurück.</summary>
    Private Shared Function Hinzufuegen(ByVal aForm As frmBriefversand, ByVal ParamArray aPfade() As String) As List(Of String)
        ' Each path is wrapped in double quotes and the quoted paths joined by spaces into one
        ' string for MitDatei, e.g. "a.pdf" "b.pdf"; the returned list holds the MessageBox texts
        ' raised while adding.
        Return Testumgebung.MitDatei(aForm.mOpenFileDialog, String.Join(" ", aPfade.Select(Function(p) """" & p & """")), Sub() aForm.mCmbOpenFile.PerformClick())
    End Function

    Private Shared Function KB(ByVal aPfad As String) As String
        ' Mirrors the size column: bytes divided by 1024, rounded to three decimals, e.g. 1500
        ' bytes give 1.46484 and so 1.465 KB, written with the current culture's decimal
        ' separator.
        Return Math.Round(New FileInfo(aPfad).Length / 1024, 3) & " KB"
    End Function

    ''' <summary>
    ''' "Senden": im Dialog frmBriefversandParameter wird lokales Drucken gesetzt und gesendet, oder mit
    ''' aAbbrechen geschlossen. aAntworten beantworten die MessageBoxen; zurück kommen deren Texte.
    ''' </summary>
    Private Shared Function Senden(ByVal aForm As frmBriefversand, ByVal aLokalDrucken As Boolean, ByVal aAbbrechen As Boolean, ByVal ParamArray aAntworten() As DialogResult) As List(Of String)
        Dim lTexte As List(Of String) = Nothing
        ' The first lambda handles frmBriefversandParameter once it opens; the second clicks
        ' Senden on the main form, which opens it, inside MitDialogen so the later MessageBoxes
        ' are answered and captured.
        Testumgebung.MitFormular(Of frmBriefversandParameter)(Sub(aDialog)
                                                                  aDialog.mChkLokalPrint.Checked = aLokalDrucken
                                                                  If aAbbrechen Then aDialog.mCmbAbbrechen.PerformClick() Else aDialog.mCmbStartSendProcess.PerformClick()
                                                              End Sub,
                                                              Sub() lTexte = Testumgebung.MitDialogen(Sub() aForm.mCmbStartSendProcess.PerformClick(), aAntworten))
        Return lTexte
    End Function

    Private Shared Function BriefGuthaben() As Double
        ' The budget comes from the service, not the form, so tests can compare it before and
        ' after a send.
        Return New clsBriefversand().GetCurrentBudget(Testumgebung.Anmelden())
    End Function

    ''' <summary>Ein ausführbares Skript aName in mOrdner mit dem Inhalt aInhalt.</summary>
    Private Function Skript(ByVal aName As String, ByVal aInhalt As String) As String
        Dim lPfad As String = Path.Combine(mOrdner, aName)
        ' A shell script with LF line endings; it needs a Unix-like system, since chmod is called
        ' next.
        File.WriteAllText(lPfad, "#!/bin/sh" & vbLf & aInhalt & vbLf)
        ' WaitForExit makes sure the file is executable before the test hands it to the form.
        Process.Start(New ProcessStartInfo("chmod", String.Format("+x ""{0}""", lPfad)) With {.UseShellExecute = False}).WaitForExit()
        Return lPfad
    End Function

    ''' <summary>
    ''' Polls up to 100 times with 50 ms pauses, about five seconds, then checks once more; used for
    ''' files written by processes the form starts.
    ''' </summary>
    Private Shared Function Warte(ByVal aBedingung As Func(Of Boolean)) As Boolean
        For lVersuch As Integer = 1 To 100
            If aBedingung() Then Return True
            Threading.Thread.Sleep(50)
        Next
        Return aBedingung()
    End Function

#End Region

#Region "Auftrag zusammenstellen"

    ''' <summary>Ein zweiter Dateidialog hängt seine Dateien hinter die vorhandenen, ohne diese zu wiederholen.</summary>
    <Fact>
    Public Sub PDFs_hinzufuegen_haengt_neue_Dateien_an_die_vorhandenen()
        Using lForm As frmBriefversand = NeuesFormular()
            Dim lPdf3 As String = Testumgebung.Pdf(mOrdner, "drei.pdf", 3)
            ' Two files come in one dialog and a third in a second dialog; the list keeps dialog
            ' order, so drei.pdf stays ahead of zwei.pdf.
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "eins.pdf", 1), lPdf3)
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "zwei.pdf", 2))

            Assert.Equal({"eins.pdf", "drei.pdf", "zwei.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1))
            ' Column 2 shows "1 Seite" for one page and "n Seiten" otherwise; column 4 the size as
            ' KB computes it; the item text holds the full path.
            Assert.Equal({"1 Seite", "3 Seiten", "2 Seiten"}, Testumgebung.Spalte(lForm.mListFiles, 2))
            Assert.Equal(KB(lPdf3), Testumgebung.Spalte(lForm.mListFiles, 4)(1))
            Assert.Equal(lPdf3, lForm.mListFiles.Items(1).Text)
            Assert.Equal(Testumgebung.Anzahl("3", "Dokumente"), lForm.mLblFileReportInfo.Text)
            Assert.True(lForm.mCmbStartSendProcess.Enabled)
        End Using
    End Sub

    ''' <summary>Eine Datei ohne Seiten kommt nicht in den Auftrag; ein abgebrochener Dateidialog ändert nichts.</summary>
    <Fact>
    Public Sub Datei_ohne_Seiten_und_abgebrochener_Dialog_aendern_nichts()
        Using lForm As frmBriefversand = NeuesFormular()
            ' A zero-page PDF is refused: the list stays empty, the count label says "noch keine"
            ' and sending stays disabled.
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "leer.pdf", 0))
            Assert.Empty(Testumgebung.Spalte(lForm.mListFiles, 1))
            Assert.Equal(Testumgebung.Anzahl("noch keine", "Dokumente"), lForm.mLblFileReportInfo.Text)
            Assert.False(lForm.mCmbStartSendProcess.Enabled)

            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "a.pdf", 1))
            ' The trailing True makes MitDatei cancel the dialog, so b.pdf must not appear.
            Testumgebung.MitDatei(lForm.mOpenFileDialog, """" & Testumgebung.Pdf(mOrdner, "b.pdf", 1) & """", Sub() lForm.mCmbOpenFile.PerformClick(), True)
            Assert.Equal({"a.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1))
        End Using
    End Sub

    ''' <summary>
    ''' Dropped files are appended after the file already listed, in drop order, with their page
    ''' counts.
    ''' </summary>
    <Fact>
    Public Sub Abgelegte_Dateien_kommen_hinter_die_vorhandenen()
        Using lForm As frmBriefversand = NeuesFormular()
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "vorher.pdf", 1))
            Dim lDaten As New DataObject(DataFormats.FileDrop, {Testumgebung.Pdf(mOrdner, "a.pdf", 1), Testumgebung.Pdf(mOrdner, "b.pdf", 3)})
            ' Copy is allowed and the effect starts as None, so OnDragOver must set Copy itself
            ' for the assert to pass.
            Dim lZiehen As New DragEventArgs(lDaten, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
            Testumgebung.Aufrufen(lForm.mListFiles, "OnDragOver", lZiehen)
            Assert.Equal(DragDropEffects.Copy, lZiehen.Effect)

            ' The same event arguments, still carrying the two file paths, are used for the drop.
            Testumgebung.Aufrufen(lForm.mListFiles, "OnDragDrop", lZiehen)
            Assert.Equal({"vorher.pdf", "a.pdf", "b.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1))
            Assert.Equal({"1 Seite", "1 Seite", "3 Seiten"}, Testumgebung.Spalte(lForm.mListFiles, 2))
        End Using
    End Sub

    ''' <summary>
    ''' Der Doppelklick startet die Datei der markierten Zeile. Unter Mono ohne PDF-Programm wird eine
    ''' ausführbare Datei direkt gestartet: das "PDF" hier ist ein Skript, das eine Marke schreibt.
    ''' </summary>
    <Fact>
    Public Sub Doppelklick_oeffnet_die_Datei_der_Zeile()
        Dim lMarke As String = Path.Combine(mOrdner, "geoeffnet.txt")
        Using lForm As frmBriefversand = NeuesFormular()
            ' The script's first line is a shell comment holding page-object text, so the file is
            ' accepted with a page while sh ignores the line; $0 is the script path, written to
            ' the marker file.
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "a.pdf", 1), Skript("b.pdf", "# << /Type /Page >>" & vbLf & "echo ""$0"" > """ & lMarke & """"))
            ' Row 1 is selected, so opening the first row instead of the selected one would fail
            ' the path check.
            lForm.mListFiles.Items(1).Selected = True
            Testumgebung.Aufrufen(lForm.mListFiles, "OnDoubleClick", EventArgs.Empty)
            ' The started process runs on its own, so the test waits until the marker holds text
            ' before reading it.
            Assert.True(Warte(Function() File.Exists(lMarke) AndAlso File.ReadAllText(lMarke).Trim().Length > 0))
            Assert.Equal(Path.Combine(mOrdner, "b.pdf"), File.ReadAllText(lMarke).Trim())
        End Using
    End Sub

    ''' <summary>Entfernen und die Entf-Taste fragen nach und nehmen die markierten Zeilen aus dem Auftrag; ohne Markierung geschieht nichts.</summary>
    <Fact>
    Public Sub Entfernen_nimmt_markierte_Zeilen_aus_dem_Auftrag()
        Using lForm As frmBriefversand = NeuesFormular()
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "a.pdf", 1), Testumgebung.Pdf(mOrdner, "b.pdf", 1), Testumgebung.Pdf(mOrdner, "c.pdf", 1), Testumgebung.Pdf(mOrdner, "d.pdf", 1))
            ' Without a selection the button raises no MessageBox and all four rows stay.
            Assert.Empty(Testumgebung.MitDialogen(Sub() lForm.mBtnEntfernen.PerformClick()))
            Assert.Equal(4, lForm.mListFiles.Items.Count)
            Testumgebung.PruefeEntfernen(lForm.mListFiles, lForm.mBtnEntfernen, lForm.mLblFileReportInfo)
        End Using
    End Sub

    ''' <summary>
    ''' The shared helper switches the view through the combo and checks the list between icons and
    ''' details.
    ''' </summary>
    <Fact>
    Public Sub Listenansicht_wechselt_zwischen_Icons_und_Details()
        Using lForm As frmBriefversand = NeuesFormular()
            Testumgebung.PruefeListenansicht(lForm.mListFiles, lForm.mCbListViewStyle)
        End Using
    End Sub

    ''' <summary>
    ''' Ein leerer Auftrag wird nicht gespeichert; ein gespeicherter lädt mit allen Zeilen wieder, und was
    ''' nach dem Leeren hinzukommt, bringt keine früheren Zeilen zurück.
    ''' </summary>
    <Fact>
    Public Sub Gespeicherter_Auftrag_laedt_wieder()
        Dim lPfad As String = Path.Combine(mOrdner, "auftrag.ctmLetter")
        Using lForm As frmBriefversand = NeuesFormular()
            ' Saving an empty order shows two resource texts joined by a newline and opens no save
            ' dialog.
            Assert.Equal({String.Format("{1}{0}{2}", Environment.NewLine, ClientTerminal.My.Resources.Messages.BriefAuftragVervollstaendigen_MsgText, ClientTerminal.My.Resources.Messages.JobErneutStarten_MsgText)},
                         Testumgebung.MitDialogen(Sub() lForm.mBtnSave.PerformClick()))
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "a.pdf", 1), Testumgebung.Pdf(mOrdner, "b.pdf", 3))
            Assert.Equal({"Brief-Auftrag erfolgreich gespeichert."}, Testumgebung.MitDatei(lForm.mSaveFileDialog, lPfad, Sub() lForm.mBtnSave.PerformClick()))
            ' c.pdf is added only after saving, so reopening must give a and b alone, proving
            ' Öffnen replaces the list rather than appending to it.
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "c.pdf", 1))

            Testumgebung.MitDatei(lForm.mOpenFileDialog, lPfad, Sub() lForm.mBtnOeffnen.PerformClick())
            Assert.Equal({"a.pdf", "b.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1))
            Assert.Equal({"1 Seite", "3 Seiten"}, Testumgebung.Spalte(lForm.mListFiles, 2))
            Assert.Equal(Testumgebung.Anzahl("2", "Dokumente"), lForm.mLblFileReportInfo.Text)
            Assert.True(lForm.mCmbStartSendProcess.Enabled)

            lForm.mListFiles.Items(0).Selected = True
            lForm.mListFiles.Items(1).Selected = True
            ' Both loaded rows are removed with a Yes to the question; adding d.pdf afterwards
            ' must give d.pdf alone.
            Testumgebung.MitDialogen(Sub() lForm.mBtnEntfernen.PerformClick(), DialogResult.Yes)
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "d.pdf", 1))
            Assert.Equal({"d.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1))
        End Using
    End Sub

#End Region

#Region "Export und Serienbriefe"

    ''' <summary>
    ''' Exportieren über frmExport: Excel (der Office-Ersatz schreibt die Tabelle als CSV in den
    ''' Dokumente-Ordner) und XML; die Größe steht in KB, die Kosten in Euro.
    ''' </summary>
    <Fact>
    Public Sub Export_als_Excel_und_XML()
        ' The Excel export writes into MyDocuments; lSeit is one second earlier, so only files
        ' written during this test qualify.
        Dim lDokumente As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Dim lXml As String = Path.Combine(mOrdner, "export.xml")
        Dim lSeit As Date = Now.AddSeconds(-1)
        Using lForm As frmBriefversand = NeuesFormular()
            Dim lPdf As String = Testumgebung.Pdf(mOrdner, "export.pdf", 3)
            Hinzufuegen(lForm, lPdf)
            ' Each pass opens frmExport through the main form, picks the format, saves via the
            ' save dialog to lXml and closes the dialog so the next pass opens a fresh one.
            For Each lTyp In {ClientTerminal.Common.Enumeration.Exporttyp.Excel, ClientTerminal.Common.Enumeration.Exporttyp.XML}
                Testumgebung.MitFormular(Of frmExport)(Sub(aExport)
                                                           aExport.mcbExportFormat.SelectedValue = CInt(lTyp)
                                                           Testumgebung.MitDatei(aExport.mSaveFileDialog, lXml, Sub() aExport.mBtnExportieren.PerformClick())
                                                           aExport.Close()
                                                       End Sub, Sub() lForm.mBtnExportieren.PerformClick())
            Next

            ' The CSV is found by name pattern, write time and containing this test's PDF path;
            ' Single fails if none or several match. It is deleted before the asserts so it goes
            ' even when one fails.
            Dim lCsv As String = New DirectoryInfo(lDokumente).GetFiles("Report vom*.csv").Where(Function(f) f.LastWriteTime >= lSeit AndAlso File.ReadAllText(f.FullName).Contains(lPdf)).Single().FullName
            Dim lZeilen() As String = File.ReadAllLines(lCsv)
            File.Delete(lCsv)
            ' The header is the resource column titles joined by semicolons; a leading U+FEFF
            ' byte-order mark is trimmed from the first line.
            Assert.Equal(String.Join(";", {ClientTerminal.My.Resources.Forms.frmPrepare_AbsoluterPfad, ClientTerminal.My.Resources.Forms.frmPrepare_Pdf, ClientTerminal.My.Resources.Forms.frmPrepare_PdfPages,
                                           ClientTerminal.My.Resources.Forms.frmPrepare_PdfCreated, ClientTerminal.My.Resources.Forms.frmPrepare_PdfSize,
                                           ClientTerminal.My.Resources.Forms.frmPrepare_Sendekosten, ClientTerminal.My.Resources.Forms.frmPrepare_SendeStatus}), lZeilen(0).TrimStart(ChrW(&HFEFF)))
            Dim lGroesse As String = Math.Round(New FileInfo(lPdf).Length / 1024, 3).ToString()
            ' An unsent row has cost "0" and status " -"; the size equals the KB figure without
            ' the unit.
            Assert.Equal(String.Join(";", {lPdf, "export.pdf", "3 Seiten", File.GetLastWriteTime(lPdf).ToString(), lGroesse, "0", " -"}), lZeilen(1))
            Assert.Equal(2, lZeilen.Length)

            ' The XML root holds exactly one row element; Single fails otherwise.
            Dim lZeile = Xml.Linq.XDocument.Load(lXml).Root.Elements().Single()
            Assert.Equal(lPdf, lZeile.Attribute("fullfile").Value)
            Assert.Equal("3 Seiten", lZeile.Attribute("PdfPageCounter").Value)
            Assert.Equal(lGroesse, lZeile.Attribute("PdfSize").Value)
        End Using

        ' frmExport opened directly has no jobs: Excel shows three resource texts joined by
        ' newlines, while XML shows no MessageBox.
        Using lLeer As New frmExport(Testumgebung.Anmelden())
            lLeer.Show()
            lLeer.mcbExportFormat.SelectedValue = CInt(ClientTerminal.Common.Enumeration.Exporttyp.Excel)
            Assert.Equal({String.Format("{1}{0}{2}{0}{3}", Environment.NewLine, ClientTerminal.My.Resources.Messages.NoJobsExists_MsgText, ClientTerminal.My.Resources.Messages.JobsHinzufuegen_MsgText, ClientTerminal.My.Resources.Messages.JobErneutStarten_MsgText)},
                         Testumgebung.MitDialogen(Sub() lLeer.mBtnExportieren.PerformClick()))
            lLeer.mcbExportFormat.SelectedValue = CInt(ClientTerminal.Common.Enumeration.Exporttyp.XML)
            Assert.Empty(Testumgebung.MitDialogen(Sub() lLeer.mBtnExportieren.PerformClick()))
        End Using
    End Sub

    ''' <summary>
    ''' Die Serienbrief-Vorbereitung macht je Datensatz der Tabelle ein PDF mit den eingesetzten Feldern;
    ''' sie kommen hinter den mit Öffnen geladenen Auftrag.
    ''' </summary>
    <Fact>
    Public Sub Serienbriefe_aus_Word_kommen_in_den_Auftrag()
        Dim lNamen() As String = {"Meier", "Schulze", "Wagner"}
        Dim lPfad As String = Path.Combine(mOrdner, "auftrag.ctmLetter")
        Using lForm As frmBriefversand = NeuesFormular()
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "vorher.pdf", 1))
            Testumgebung.MitDatei(lForm.mSaveFileDialog, lPfad, Sub() lForm.mBtnSave.PerformClick())
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "danach.pdf", 1))
            Testumgebung.MitDatei(lForm.mOpenFileDialog, lPfad, Sub() lForm.mBtnOeffnen.PerformClick())
            ' Opening the saved order drops danach.pdf; the preparation is answered Yes and OK and
            ' creates one PDF per name from the template.
            Testumgebung.MitSerienbrief(mOrdner, "Brief an ", lNamen, Sub() Testumgebung.MitDialogen(Sub() lForm.mCmbSerialPrintPreparer.PerformClick(), DialogResult.Yes, DialogResult.OK))

            Assert.Equal("vorher.pdf", Testumgebung.Spalte(lForm.mListFiles, 1)(0))
            ' The generated files are named 0.pdf, 1.pdf, 2.pdf after the loaded row; they are
            ' sorted since the test does not rely on their list order.
            Assert.Equal({"0.pdf", "1.pdf", "2.pdf"}, Testumgebung.Spalte(lForm.mListFiles, 1).Skip(1).OrderBy(Function(s) s).ToArray())
            Assert.Equal({"1 Seite", "1 Seite", "1 Seite", "1 Seite"}, Testumgebung.Spalte(lForm.mListFiles, 2))
            ' Sorted by file name, index i lines up with lNamen(i), so 0.pdf must hold the first
            ' name; each name appears as a PDF text string in parentheses.
            Dim lTexte = lForm.mListFiles.Items.Cast(Of ListViewItem).Skip(1).OrderBy(Function(i) i.SubItems(1).Text).Select(Function(i) File.ReadAllText(i.Text)).ToArray()
            For i As Integer = 0 To lNamen.Length - 1
                Assert.Contains("(Brief an " & lNamen(i) & ")", lTexte(i))
            Next
            Assert.Equal(Testumgebung.Anzahl("4", "Dokumente"), lForm.mLblFileReportInfo.Text)
            Assert.True(lForm.mCmbStartSendProcess.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Scheitert der Word-Auftrag (unbekannte Tabelle), wird das gemeldet, und die Vorbereitung lässt
    ''' sich danach schließen;
    ''' mit der Liste der vorigen Briefe geöffnet, hängt sie die neuen an diese Liste an.
    ''' </summary>
    <Fact>
    Public Sub Serienbrief_Vorbereitung_nach_Fehler_und_mit_voriger_Liste()
        ' Index 0 is the Word template and index 1 the data source.
        Dim lDateien() As String = Testumgebung.Serienbriefdateien(mOrdner, "Brief an ", {"Meier", "Schulze"})
        ' The same list serves both runs: the failed run must add nothing and the successful run
        ' its two PDFs.
        Dim lVorher As New List(Of ClientTerminal.AppService.Data.Briefversand)
        For Each lTabelle In {"Falsch", "Adressen"}
            Using lSerie As New frmBriefversandSerial(Testumgebung.Anmelden(), lVorher)
                lSerie.Show()
                lSerie.mTxtWordvorlage.Text = lDateien(0)
                lSerie.mTxtReference.Text = lDateien(1)
                lSerie.mTxtReferenceTable.Text = lTabelle
                If lTabelle = "Falsch" Then
                    ' The second MessageBox names the unknown table in quotes; the form stays open
                    ' and Abbrechen then closes it with no further question.
                    Assert.Contains("'Falsch'", Testumgebung.MitDialogen(Sub() lSerie.mCmbPreparePdf.PerformClick(), DialogResult.Yes)(1))
                    Assert.True(lSerie.Visible)
                    Assert.Empty(Testumgebung.MitDialogen(Sub() lSerie.mCmbAbbrechen.PerformClick()))
                Else
                    Testumgebung.MitDialogen(Sub() lSerie.mCmbPreparePdf.PerformClick(), DialogResult.Yes)
                End If
                Assert.False(lSerie.Visible)
            End Using
        Next
        Assert.Equal({"0.pdf", "1.pdf"}, lVorher.Select(Function(b) b.Pdf).OrderBy(Function(s) s).ToArray())
    End Sub

#End Region

#Region "Senden und Schließen"

    ''' <summary>
    ''' Drei Briefe (1, 3 und 2 Seiten) mit lokalem Druck: Zeilen, Kosten, Meldungen, Zusammenfassung,
    ''' Auftragswert und neues Guthaben stimmen, auch nach einem Neuaufbau der Liste; der Drucker-Ersatz
    ''' (stubs/Printer/lp im PATH) bekommt jeden gesendeten Brief.
    ''' </summary>
    <Fact>
    Public Sub Drei_Briefe_werden_gesendet_und_lokal_gedruckt()
        ' DRUCKER_SPOOL tells the printer substitute where to write its log; the Finally clears it
        ' so later tests do not print there.
        Dim lProtokoll As String = Path.Combine(mOrdner, "Drucker", "druckprotokoll.txt")
        Environment.SetEnvironmentVariable("DRUCKER_SPOOL", Path.GetDirectoryName(lProtokoll))
        Dim lVorher As Double = BriefGuthaben()
        Try
            Using lForm As frmBriefversand = NeuesFormular()
                Dim lPdfs() As String = {Testumgebung.Pdf(mOrdner, "a.pdf", 1), Testumgebung.Pdf(mOrdner, "b.pdf", 3), Testumgebung.Pdf(mOrdner, "c.pdf", 2)}
                Hinzufuegen(lForm, lPdfs)

                ' True sets local printing and False sends instead of cancelling.
                Dim lTexte = Senden(lForm, True, False)

                Assert.Equal({String.Format(ClientTerminal.My.Resources.Messages.Briefversand_MehrereDokumenteVersendet_MsgText, 3) & Environment.NewLine &
                              String.Format(ClientTerminal.My.Resources.Messages.Briefversand_MehrereDokumenteDavonUebermittelt, 3)}, lTexte)
                Assert.All(lForm.mListFiles.Items.Cast(Of ListViewItem), Sub(i) Assert.Equal(Drawing.Color.DarkGreen, i.ForeColor))
                Assert.Equal({"1 Seite übermittelt", "3 Seiten übermittelt", "2 Seiten übermittelt"}, Testumgebung.Spalte(lForm.mListFiles, 6))
                Dim lSpalte5() As String = Testumgebung.Spalte(lForm.mListFiles, 5)
                Dim lSumme As Double = lSpalte5.Sum(Function(k) Testumgebung.Euro(k))
                ' Costs grow with pages: b (3 pages) above c (2) above a (1); Euro turns the cost
                ' text into a number.
                Assert.True(Testumgebung.Euro(lSpalte5(1)) > Testumgebung.Euro(lSpalte5(2)) AndAlso Testumgebung.Euro(lSpalte5(2)) > Testumgebung.Euro(lSpalte5(0)))
                Dim lNachher As Double = BriefGuthaben()
                ' The budget is held in hundredths of the euro costs shown, so it drops by the sum
                ' times 100; six decimals absorb rounding.
                Assert.Equal(lVorher - lSumme * 100, lNachher, 6)
                Assert.Equal(String.Format(ClientTerminal.My.Resources.Forms.frmPrepareOrder_Auftragswert, lSumme.ToString("0.00")), lForm.mlblGesamtVersandkosten.Text)
                ' The budget label converts back with 0.01 and N2 formatting.
                Assert.Contains(String.Format(ClientTerminal.My.Resources.Forms.Text_Euroformat, (lNachher * 0.01).ToString("N2")), lForm.mLblGuthaben.Text)

                ' A resize rebuilds the list layout; costs must survive it unchanged.
                lForm.Width += 20
                Assert.Equal(lSpalte5, Testumgebung.Spalte(lForm.mListFiles, 5))
                ' Opening the first PDF with FileShare.None throws if the form still holds the
                ' file open after sending.
                Using New FileStream(lPdfs(0), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                End Using

                Assert.True(Warte(Function() File.Exists(lProtokoll) AndAlso File.ReadAllLines(lProtokoll).Length >= 3))
                ' Each log line carries the path after "gedruckt: ", whose 10 characters are
                ' skipped; both sides are sorted because print order is not fixed.
                Assert.Equal(lPdfs.OrderBy(Function(p) p), File.ReadAllLines(lProtokoll).Select(Function(z) z.Substring(z.IndexOf("gedruckt: ") + 10)).OrderBy(Function(p) p))
            End Using
        Finally
            Environment.SetEnvironmentVariable("DRUCKER_SPOOL", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Eine fehlende Datei wird übersprungen, eine vom Dienst abgelehnte (ohne Seiten) rot gezeigt: jedes
    ''' Ergebnis steht in der Zeile seiner Datei, berechnet wird nur die übermittelte.
    ''' </summary>
    <Fact>
    Public Sub Fehlende_und_abgelehnte_Datei_stehen_in_ihrer_Zeile()
        Dim lVorher As Double = BriefGuthaben()
        Using lForm As frmBriefversand = NeuesFormular()
            Dim lFehlt As String = Testumgebung.Pdf(mOrdner, "fehlt.pdf", 1)
            Dim lOhneSeiten As String = Testumgebung.Pdf(mOrdner, "ohneseiten.pdf", 1)
            Hinzufuegen(lForm, lFehlt, lOhneSeiten, Testumgebung.Pdf(mOrdner, "gut.pdf", 3))
            ' fehlt.pdf is deleted only after it was listed, so the send must skip it.
            File.Delete(lFehlt)
            ' ohneseiten.pdf is rewritten with no pages after adding, so it passes the add-time
            ' check but the service rejects it.
            Testumgebung.Pdf(mOrdner, "ohneseiten.pdf", 0)

            Dim lTexte = Senden(lForm, False, False)

            ' Only the two files still present count as sent: one transmitted, one not.
            Assert.Equal({String.Format(ClientTerminal.My.Resources.Messages.Briefversand_MehrereDokumenteVersendet_MsgText, 2) & Environment.NewLine &
                          ClientTerminal.My.Resources.Messages.Briefversand_EinDokumentDavonUebermittelt & Environment.NewLine &
                          ClientTerminal.My.Resources.Messages.Briefversand_EinDokumentDavonNichtUebermittelt}, lTexte)
            Assert.Equal({" -", "Die Datei enthält keine erkennbaren PDF-Seiten.", "3 Seiten übermittelt"}, Testumgebung.Spalte(lForm.mListFiles, 6))
            ' The skipped first row keeps its default colour; only the rejected and the
            ' transmitted rows are checked.
            Assert.Equal({Drawing.Color.DarkRed, Drawing.Color.DarkGreen}, lForm.mListFiles.Items.Cast(Of ListViewItem).Skip(1).Select(Function(i) i.ForeColor).ToArray())
            Dim lKosten As Double = Testumgebung.Euro(Testumgebung.Spalte(lForm.mListFiles, 5)(2))
            ' Only the third row has a cost, and the budget drops by exactly that amount times
            ' 100.
            Assert.Equal(lVorher - lKosten * 100, BriefGuthaben(), 6)
            Assert.Equal(String.Format(ClientTerminal.My.Resources.Forms.frmPrepareOrder_Auftragswert, lKosten.ToString("0.00")), lForm.mlblGesamtVersandkosten.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Ein geschlossener Parameterdialog sendet nichts, auch nach einem Versand; ebenso ein Nein auf die
    ''' Rückfrage bei mehr als drei Briefen.
    ''' </summary>
    <Fact>
    Public Sub Abgebrochener_Versand_sendet_nichts()
        ' The expected text when the parameter dialog is cancelled; it is answered Yes.
        Dim lAbbruch As String = "Das vorbereitende Sendevorgang wird abgebrochen." & Environment.NewLine & "Wollen Sie den Vorgang abbrechen und zurückkehren?"
        Using lForm As frmBriefversand = NeuesFormular()
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "a.pdf", 1))
            Assert.Equal({lAbbruch}, Senden(lForm, False, True, DialogResult.Yes))
            Assert.Equal({" -"}, Testumgebung.Spalte(lForm.mListFiles, 6))

            Assert.Equal({ClientTerminal.My.Resources.Messages.Briefversand_EinDokumentVersendet_MsgText & Environment.NewLine &
                          ClientTerminal.My.Resources.Messages.Briefversand_EinDokumentDavonUebermittelt}, Senden(lForm, False, False))
            Dim lGesendet As Double = BriefGuthaben()
            ' Cost and status of the sent row are kept to show later cancels leave it alone.
            Dim lZeile() As String = {Testumgebung.Spalte(lForm.mListFiles, 5)(0), Testumgebung.Spalte(lForm.mListFiles, 6)(0)}

            Assert.Equal({lAbbruch}, Senden(lForm, False, True, DialogResult.Yes))
            Assert.Equal(lGesendet, BriefGuthaben())

            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "b.pdf", 1), Testumgebung.Pdf(mOrdner, "c.pdf", 1), Testumgebung.Pdf(mOrdner, "d.pdf", 1))
            ' With four rows, more than three, a question with the count 4 comes first; No sends
            ' nothing, so the budget and first row stay unchanged and the new rows keep " -".
            Assert.Equal({String.Format(ClientTerminal.My.Resources.Messages.LangerJob_MsgText, Environment.NewLine, 4)}, Senden(lForm, False, False, DialogResult.No))
            Assert.Equal(lGesendet, BriefGuthaben())
            Assert.Equal(lZeile, {Testumgebung.Spalte(lForm.mListFiles, 5)(0), Testumgebung.Spalte(lForm.mListFiles, 6)(0)})
            Assert.Equal({lZeile(1), " -", " -", " -"}, Testumgebung.Spalte(lForm.mListFiles, 6))
        End Using
    End Sub

    ''' <summary>Schließen fragt bei Zeilen in der Liste nach; Nein lässt das Formular offen.</summary>
    <Fact>
    Public Sub Schliessen_fragt_bei_offenem_Auftrag_nach()
        Using lForm As frmBriefversand = NeuesFormular()
            Hinzufuegen(lForm, Testumgebung.Pdf(mOrdner, "a.pdf", 1))
            ' With one row still listed, Abbrechen asks with the count 1; No keeps the form
            ' visible and Yes then hides it.
            Assert.Equal({String.Format(ClientTerminal.My.Resources.Messages.SendenNichtStarten_MsgText, Environment.NewLine, 1)},
                         Testumgebung.MitDialogen(Sub() lForm.mCmbAbbrechen.PerformClick(), DialogResult.No))
            Assert.True(lForm.Visible)
            Testumgebung.MitDialogen(Sub() lForm.mCmbAbbrechen.PerformClick(), DialogResult.Yes)
            Assert.False(lForm.Visible)
        End Using
    End Sub

#End Region

End Class
