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

    ''' <summary>Beantwortet den (Mono-)Dateidialog aDialog mit aPfad, während aAktion läuft.</summary>
    Public Shared Function MitDatei(ByVal aDialog As FileDialog, ByVal aPfad As String, ByVal aAktion As Action) As List(Of String)
        Dim lFeld = Function(aName As String) GetType(FileDialog).GetField(aName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(aDialog)
        Dim lTimer As New Timer With {.Interval = 50}
        AddHandler lTimer.Tick, Sub()
                                    Dim lForm = TryCast(lFeld("form"), Form)
                                    If lForm Is Nothing OrElse Not lForm.Visible Then Exit Sub
                                    lTimer.Stop()
                                    CType(lFeld("fileNameComboBox"), ComboBox).Text = aPfad
                                    CType(lFeld("openSaveButton"), Button).PerformClick()
                                End Sub
        lTimer.Start()
        Try
            Return MitDialogen(aAktion)
        Finally
            lTimer.Dispose()
        End Try
    End Function

#End Region

#Region "Formulare"

    ''' <summary>Schreibt ein PDF mit aSeiten Seiten in aOrdner; Client und Server zählen "/Type /Page".</summary>
    Public Shared Function Pdf(ByVal aOrdner As String, ByVal aName As String, ByVal aSeiten As Integer) As String
        Dim lPfad As String = Path.Combine(aOrdner, aName)
        File.WriteAllText(lPfad, "%PDF-1.4" & vbLf & String.Concat(Enumerable.Repeat("<< /Type /Page >>" & vbLf, aSeiten)) & "%%EOF" & vbLf)
        Return lPfad
    End Function

    Public Shared Function Spalte(ByVal aListe As ListView, ByVal aSpalte As Integer) As String()
        Return aListe.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(aSpalte).Text).ToArray()
    End Function

    Public Shared Function Anzahl(ByVal aAnzahl As String, ByVal aWort As String) As String
        Return String.Format(ClientTerminal.My.Resources.Forms.frmPrepare_LblFileReportInfo, aAnzahl, aWort)
    End Function

    ''' <summary>Eine Taste, wie sie das markierte Steuerelement aControl bekommt (KeyPreview reicht sie ans Formular).</summary>
    Public Shared Sub Taste(ByVal aControl As Control, ByVal aTaste As Keys)
        Dim lMeldung As Message = Message.Create(aControl.Handle, &H100, New IntPtr(aTaste), IntPtr.Zero)
        GetType(Control).GetMethod("ProcessKeyMessage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(aControl, New Object() {lMeldung})
    End Sub

#End Region

End Class
