Imports System.IO
Imports ClientTerminal.Schnittstelle.WebService.AppService.Login

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gemeinsame Hilfen der Tests: der Ersatz-Server läuft, Anmeldung, MessageBoxen beantworten.
''' </summary>
Public Class Testumgebung

#Region "Server und Anmeldung"

    Private Shared pServer As Process

    ''' <summary>
    ''' Wählt die Test-Umgebung und startet den Ersatz-Server aus stubs/WebService, wenn unter der
    ''' Test-Adresse keiner antwortet.
    ''' </summary>
    Public Shared Sub StelleServerBereit()
        ' Unter Mono liest My.Settings die Konfiguration der startenden exe (xunit.console), nicht die
        ' der Test-Assembly: die Tests wählen die Test-Umgebung deshalb hier.
        ClientTerminal.My.MySettings.Default("ApplicationEnvironment") = ClientTerminal.Common.Enumeration.ApplicationEnvironment.Test
        Dim clsf As New ClientTerminal.Standard.Funktionen
        Dim lUrl As String = clsf.SetWebServiceUrl(ClientTerminal.Common.Enumeration.WebService.Kundeninformation)
        If pServer IsNot Nothing OrElse clsf.ExternalUrlIsAlive(lUrl) Then Exit Sub

        Dim lExe As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/WebService/bin/Debug/net48/WebService.exe"))
        pServer = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}""", lExe)) With {.UseShellExecute = False})
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() pServer.Kill()
        For lVersuch As Integer = 1 To 50
            If clsf.ExternalUrlIsAlive(lUrl) Then Exit Sub
            Threading.Thread.Sleep(200)
        Next
        Throw New InvalidOperationException("Der Ersatz-Server antwortet nicht: " & lUrl)
    End Sub

    Public Shared Function Anmelden(Optional ByVal aUsername As String = "kunde", Optional ByVal aPassword As String = "kunde123") As clsLogin
        StelleServerBereit()
        Dim lLogin As New clsLogin
        lLogin.FirstLogin(aUsername, aPassword)
        Return lLogin
    End Function

#End Region

#Region "MessageBoxen"

    ''' <summary>
    ''' Führt aAktion aus; jede dabei gezeigte MessageBox wird mit der nächsten Antwort aus aAntworten
    ''' (danach OK) geschlossen. Zurück kommen die Texte der MessageBoxen in ihrer Reihenfolge.
    ''' </summary>
    Public Shared Function MitDialogen(ByVal aAktion As Action, ByVal ParamArray aAntworten() As DialogResult) As List(Of String)
        Dim lTexte As New List(Of String)
        Dim lTimer As New Timer With {.Interval = 50}
        AddHandler lTimer.Tick, Sub()
                                    For Each lForm As Form In Application.OpenForms
                                        If lForm.GetType.Name <> "MessageBoxForm" Then Continue For
                                        Dim lFeld = lForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                        lTexte.Add(CStr(lFeld.GetValue(lForm)))
                                        lForm.DialogResult = If(lTexte.Count <= aAntworten.Length, aAntworten(lTexte.Count - 1), DialogResult.OK)
                                        Exit For
                                    Next
                                End Sub
        lTimer.Start()
        Try
            aAktion()
        Finally
            lTimer.Stop()
            lTimer.Dispose()
        End Try
        Return lTexte
    End Function

    ''' <summary>Beantwortet den (Mono-)Dateidialog aDialog mit aPfad, mit aAbbrechen abgebrochen, während aAktion läuft.</summary>
    Public Shared Function MitDatei(ByVal aDialog As FileDialog, ByVal aPfad As String, ByVal aAktion As Action, Optional ByVal aAbbrechen As Boolean = False) As List(Of String)
        Dim lFeld = Function(aName As String) GetType(FileDialog).GetField(aName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(aDialog)
        Dim lTimer As New Timer With {.Interval = 50}
        AddHandler lTimer.Tick, Sub()
                                    Dim lForm = TryCast(lFeld("form"), Form)
                                    If lForm Is Nothing OrElse Not lForm.Visible Then Exit Sub
                                    lTimer.Stop()
                                    CType(lFeld("fileNameComboBox"), ComboBox).Text = aPfad
                                    CType(lFeld(If(aAbbrechen, "cancelButton", "openSaveButton")), Button).PerformClick()
                                End Sub
        lTimer.Start()
        Try
            Return MitDialogen(aAktion)
        Finally
            lTimer.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Führt aAktion aus; sobald dabei ein Formular vom Typ T sichtbar ist, bekommt aAntwort es: einmal,
    ''' mit aJedesMal bei jedem Öffnen.
    ''' </summary>
    Public Shared Sub MitFormular(Of T As Form)(ByVal aAntwort As Action(Of T), ByVal aAktion As Action, Optional ByVal aJedesMal As Boolean = False)
        Dim lTimer As New Timer With {.Interval = 50}
        AddHandler lTimer.Tick, Sub()
                                    Dim lForm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                    If lForm Is Nothing Then Exit Sub
                                    If Not aJedesMal Then lTimer.Stop()
                                    aAntwort(lForm)
                                End Sub
        lTimer.Start()
        Try
            aAktion()
        Finally
            lTimer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Führt aAktion aus und beantwortet die Serienbrief-Vorbereitung (frmBriefversandSerial) mit einer
    ''' Vorlage "aText «Name»" und einer Tabelle der Spalte Name mit den Zeilen aNamen, beide in aOrdner.
    ''' </summary>
    Public Shared Sub MitSerienbrief(ByVal aOrdner As String, ByVal aText As String, ByVal aNamen() As String, ByVal aAktion As Action)
        Dim lDateien() As String = Serienbriefdateien(aOrdner, aText, aNamen)
        MitFormular(Of frmBriefversandSerial)(Sub(aSerie)
                                                  aSerie.mTxtWordvorlage.Text = lDateien(0)
                                                  aSerie.mTxtReference.Text = lDateien(1)
                                                  aSerie.mTxtReferenceTable.Text = "Adressen"
                                                  aSerie.mCmbPreparePdf.PerformClick()
                                              End Sub, aAktion)
    End Sub

    ''' <summary>Die Vorlage "aText «Name»" und die Tabelle "Adressen" der Spalte Name mit den Zeilen aNamen, beide in aOrdner.</summary>
    Public Shared Function Serienbriefdateien(ByVal aOrdner As String, ByVal aText As String, ByVal aNamen() As String) As String()
        Dim lVorlage As String = Path.Combine(aOrdner, "vorlage.docx")
        Dim lTabelle As String = Path.Combine(aOrdner, "adressen.xlsx")
        Zip(lVorlage, "word/document.xml", "<w:document xmlns:w=""http://schemas.openxmlformats.org/wordprocessingml/2006/main""><w:body><w:p><w:r><w:t xml:space=""preserve"">" & aText & "</w:t></w:r><w:fldSimple w:instr="" MERGEFIELD Name ""><w:r><w:t>Name</w:t></w:r></w:fldSimple></w:p></w:body></w:document>")
        Zip(lTabelle, "xl/workbook.xml", "<workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""Adressen"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>",
            "xl/_rels/workbook.xml.rels", "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>",
            "xl/worksheets/sheet1.xml", "<worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>" &
                String.Concat({"Name"}.Concat(aNamen).Select(Function(n, i) String.Format("<row r=""{0}""><c r=""A{0}"" t=""inlineStr""><is><t>{1}</t></is></c></row>", i + 1, n))) & "</sheetData></worksheet>")
        Return {lVorlage, lTabelle}
    End Function

    ''' <summary>Packt die Paare Name, Inhalt aus aEintraege als Zip-Datei aZiel (.docx, .xlsx).</summary>
    Private Shared Sub Zip(ByVal aZiel As String, ByVal ParamArray aEintraege() As String)
        Dim lOrdner As String = aZiel & ".inhalt"
        For i As Integer = 0 To aEintraege.Length - 1 Step 2
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(lOrdner, aEintraege(i))))
            File.WriteAllText(Path.Combine(lOrdner, aEintraege(i)), aEintraege(i + 1))
        Next
        Type.GetType("System.IO.Compression.ZipFile, System.IO.Compression.FileSystem, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089") _
            .GetMethod("CreateFromDirectory", {GetType(String), GetType(String)}).Invoke(Nothing, {lOrdner, aZiel})
    End Sub

#End Region

#Region "Formulare"

    ''' <summary>Ruft die nicht öffentliche Methode aName von aObjekt auf, etwa OnDragDrop eines Steuerelements.</summary>
    Public Shared Function Aufrufen(ByVal aObjekt As Object, ByVal aName As String, ByVal ParamArray aArgumente() As Object) As Object
        Return aObjekt.GetType.GetMethod(aName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(aObjekt, aArgumente)
    End Function

    ''' <summary>Schreibt ein PDF mit aSeiten Seiten in aOrdner; Client und Server zählen "/Type /Page".</summary>
    Public Shared Function Pdf(ByVal aOrdner As String, ByVal aName As String, ByVal aSeiten As Integer) As String
        Dim lPfad As String = Path.Combine(aOrdner, aName)
        File.WriteAllText(lPfad, "%PDF-1.4" & vbLf & String.Concat(Enumerable.Repeat("<< /Type /Page >>" & vbLf, aSeiten)) & "%%EOF" & vbLf)
        Return lPfad
    End Function

    Public Shared Function Spalte(ByVal aListe As ListView, ByVal aSpalte As Integer) As String()
        Return aListe.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(aSpalte).Text).ToArray()
    End Function

    Public Shared Function Euro(ByVal aText As String) As Double
        Return CDbl(aText.Replace("€", ""))
    End Function

    Public Shared Function Anzahl(ByVal aAnzahl As String, ByVal aWort As String) As String
        Return String.Format(ClientTerminal.My.Resources.Forms.frmPrepare_LblFileReportInfo, aAnzahl, aWort)
    End Function

    ''' <summary>Die Auftragsliste aListe wechselt mit aStil zwischen großen Icons und Details.</summary>
    Public Shared Sub PruefeListenansicht(ByVal aListe As ListView, ByVal aStil As ComboBox)
        Assert.Equal(View.Details, aListe.View)
        aStil.SelectedIndex = 0
        Assert.Equal(View.LargeIcon, aListe.View)
        aStil.SelectedIndex = 1
        Assert.Equal(View.Details, aListe.View)
    End Sub

    ''' <summary>
    ''' Entfernen (aKnopf) und die Entf-Taste fragen nach und nehmen die markierten Zeilen aus der Liste
    ''' a.pdf .. d.pdf; aInfo zählt, was bleibt.
    ''' </summary>
    Public Shared Sub PruefeEntfernen(ByVal aListe As ListView, ByVal aKnopf As Button, ByVal aInfo As Label)
        aListe.Items(0).Selected = True
        aListe.Items(2).Selected = True
        Assert.Equal({ClientTerminal.My.Resources.Messages.Entfernen_MsgText}, MitDialogen(Sub() aKnopf.PerformClick(), DialogResult.Yes))
        Assert.Equal({"b.pdf", "d.pdf"}, Spalte(aListe, 1))

        aListe.Items(1).Selected = True
        MitDialogen(Sub() Taste(aListe, Keys.Delete), DialogResult.No)
        Assert.Equal({"b.pdf", "d.pdf"}, Spalte(aListe, 1))
        MitDialogen(Sub() Taste(aListe, Keys.Delete), DialogResult.Yes)
        Assert.Equal({"b.pdf"}, Spalte(aListe, 1))
        Assert.Equal(Anzahl("1", "Dokument"), aInfo.Text)
    End Sub

    ''' <summary>Eine Taste, wie sie das markierte Steuerelement aControl bekommt (KeyPreview reicht sie ans Formular).</summary>
    Public Shared Sub Taste(ByVal aControl As Control, ByVal aTaste As Keys)
        Aufrufen(aControl, "ProcessKeyMessage", Message.Create(aControl.Handle, &H100, New IntPtr(aTaste), IntPtr.Zero))
    End Sub

#End Region

End Class
