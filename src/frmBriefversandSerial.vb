''' <summary>
''' Collects a Word template, a linked Excel workbook and a table name, runs a mail-merge job that
''' turns them into PDF files, and hands those files back as a letter list. On load, PrepareGui
''' checks the installed Office version and sets mOfficeVersionOk. The text box and file-button
''' handlers then call SetActivateJobButton, which enables the start button only when the inputs are
''' complete and that flag is set. The start button checks Word, Excel and the inputs again, asks
''' for confirmation, copies the inputs into fields and calls BackgroundProcessSerienPdf, which
''' fills the list and closes the dialog on success. JobIsRunning is shared with FormClosing so the
''' dialog cannot be closed while the job runs.
''' </summary>
Public Class frmBriefversandSerial

#Region "Declaration"

#Region "Instances"
    Private clsf As New Standard.Funktionen
    Private pLogin As Schnittstelle.WebService.AppService.Login.clsLogin
    Private clsC As New Schnittstelle.WebService.AppService.Partner.clsPartner

#End Region

#Region "Varriablen"

    ''' <summary>
    ''' Set for the whole of BackgroundProcessSerienPdf and read by FormClosing, which cancels any
    ''' close while it is True.
    ''' </summary>
    Private JobIsRunning As Boolean = False
    ''' <summary>
    ''' Filled from the text boxes only after the user confirms the start, so the job uses the
    ''' values as they were at that moment.
    ''' </summary>
    Private mWordVorlageFullPath As String = String.Empty
    Private mExcelReference As String = String.Empty
    Private mExcelTable As String = String.Empty

    ''' <summary>
    ''' Set by SetActivateJobButton; True only when both files exist and the table name is not
    ''' empty.
    ''' </summary>
    Private mHasAllParameterToStartJob As Boolean = False
    ''' <summary>
    ''' Set once in PrepareGui and never changed afterwards, so an unsuitable Office keeps the start
    ''' button disabled for the life of the dialog.
    ''' </summary>
    Private mOfficeVersionOk As Boolean = False

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Starts as an empty list, so the constructor that takes a SerienbriefListe still passes a
    ''' non-null list to FillDokumente.
    ''' </summary>
    Private mFilesInListBefore As New List(Of AppService.Data.Briefversand)
    ''' <summary>
    ''' Stays Nothing when the second constructor is used; the job checks for that before writing
    ''' the result back.
    ''' </summary>
    Private mBriefe As AppService.Forms.Briefversand.Transporter.SerienbriefListe


    Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin, _
                   ByVal sBriefe As AppService.Forms.Briefversand.Transporter.SerienbriefListe)

        Me.pLogin = clsL
        Me.mBriefe = sBriefe

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin, _
                   ByVal FilesInListBefore As List(Of AppService.Data.Briefversand))

        Me.pLogin = clsL
        Me.mFilesInListBefore = FilesInListBefore

        ' Loads the partner data only when a login was passed in.
        If pLogin IsNot Nothing Then clsC.GetCustomer(pLogin)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

#End Region

#Region "Form Event"

    ''' <summary>
    ''' Cancelling here also blocks the close that the Schliessen button asks for.
    ''' </summary>
    Private Sub frmPrepareSerialPrint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If JobIsRunning Then
            MessageBox.Show(String.Format("Das Schliessen ist zurzeit nicht möglich, weil{0}das Vorbereiten der Serienbriefe noch läuft.{0}{0}Bitte gedulden Sie sich noch ein paar Minuten.", Environment.NewLine), _
                            "Vorbereitung der Serienbriefe", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)

            e.Cancel = True
        End If

    End Sub

#End Region
#Region "Help"

    Private Sub StartHelper()

        Dim dlg As New Standard.Helper(Common.Enumeration.HelpPage.Briefsenden)

    End Sub

    ''' <summary>
    ''' F1 and the title-bar help button both go through StartHelper.
    ''' </summary>
    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                StartHelper()
        End Select
    End Sub

    Private Sub frmPrepareSerialPrint__HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        StartHelper()
    End Sub
#End Region

#Region "Set GUI"

    Private Sub frmPrepareSerialPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        PrepareGui()
    End Sub

    ''' <summary>
    ''' Runs on Load, so every control exists before texts, images and the Office check are applied.
    ''' </summary>
    Private Sub PrepareGui()
        Me.Icon = My.Resources.Images.PrinorioIcon
        Me.Text = My.Resources.Forms.frmPrepareSerialPrint_Titel

        mGrpBHelpGroup.Text = My.Resources.Forms.frmShortHelp
        mGrpBKeyDialog.Text = My.Resources.Forms.frmOption

        mLblHelpMessage.Text = String.Format(My.Resources.Forms.frmPrepareSerialPrint_HelpMessage, Environment.NewLine)

        mLblVorlage.Text = My.Resources.Forms.frmVorlage       '= "Vorlage"
        mLblReference.Text = My.Resources.Forms.frmReference      '= "Referenzdokument"
        mLblReferenceTable.Text = My.Resources.Forms.frmReferenceTable    '= "Referenztabelle"
        mCmbPreparePdf.Text = My.Resources.Forms.frmPdfVorbereiten       '= "Vorbereiten"
        mCmbAbbrechen.Text = My.Resources.Forms.Text_Schliessen        '= "&Schliessen"

        mBtnWordvorlage.Text = My.Resources.Forms.text_OpenFiledialog
        mBtnReference.Text = My.Resources.Forms.text_OpenFiledialog

        clsf.SetButtonImage(mCmbPreparePdf, Common.Enumeration.ButtonImages.Send)
        clsf.SetButtonImage(mCmbAbbrechen, Common.Enumeration.ButtonImages.Leave)

        '--- gegebenenfalls: Office-Version feststellen
        Dim currentOffice As Common.Enumeration.MSOfficeVersion = clsf.GetInstallOfficeVersion

        ' Undefined and the versions listed here up to Office2007 disable the job. Every other
        ' value of the enumeration counts as a usable Word.
        Select Case currentOffice
            Case Common.Enumeration.MSOfficeVersion.Undefined, _
                 Common.Enumeration.MSOfficeVersion.Office95, _
                 Common.Enumeration.MSOfficeVersion.Office97, _
                 Common.Enumeration.MSOfficeVersion.Office2000, _
                 Common.Enumeration.MSOfficeVersion.Office2003, _
                 Common.Enumeration.MSOfficeVersion.Office2007

                mHasAllParameterToStartJob = False
                mOfficeVersionOk = False
                mCmbPreparePdf.Enabled = False
                mLblofficeInfo.ForeColor = Color.DarkRed

                Select Case currentOffice
                    Case Common.Enumeration.MSOfficeVersion.Undefined
                        mLblofficeInfo.Text = "Zurzeit ist auf diesem Computer möglicherweise keine Microsoft Word-Version installiert," & _
                                              " welche jedoch für den Seriendruck-Assistenten erforderlich ist."
                    Case Else
                        mLblofficeInfo.Text = String.Format("Zurzeit ist auf diesem Computer die Microsoft Word-Version {0} installiert," & _
                                                            " mit der der Seriendruck-Assistent leider nicht genutzt werden kann.", _
                                                            currentOffice.ToString)
                End Select

            ' The button is enabled here even before any file is chosen; mCmbPreparePdf_Click
            ' checks the files and the table name itself before anything is started.
            Case Else
                mHasAllParameterToStartJob = False
                mOfficeVersionOk = True
                mCmbPreparePdf.Enabled = True
                mLblofficeInfo.ForeColor = Color.DarkGreen
                mLblofficeInfo.Text = String.Format("Zurzeit ist auf diesem Computer die Microsoft Word-Version {0} installiert," & _
                                                    " mit der der Seriendruck-Assistent genutzt werden kann.", _
                                                    currentOffice.ToString)
        End Select

    End Sub

#End Region

#Region "Main Loading"

    Private Sub mCmbAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbAbbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: a running Word, then a running Excel, then the inputs, then
    ''' the confirmation. Each failed check shows its own message and starts nothing.
    ''' </summary>
    Private Sub mCmbPreparePdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbPreparePdf.Click

        '--- gegebenenfalls: Ist Office bereits gestartet
        If clsf.CheckProcessIsRun(Common.Enumeration.ProcessName.winword) Then
            MessageBox.Show(String.Format("Bitte prüfen Sie, ob {0} geschlossen ist{1}und versuchen Sie es dann erneut.", "Word", Environment.NewLine), _
                            "Office nicht geschlossen", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        Else
            If clsf.CheckProcessIsRun(Common.Enumeration.ProcessName.excel) Then
                MessageBox.Show(String.Format("Bitte prüfen Sie, ob {0} geschlossen ist{1}und versuchen Sie es dann erneut.", "Excel", Environment.NewLine), _
                                "Office nicht geschlossen", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
            Else
                ' Same test as SetActivateJobButton, repeated because the button can already be
                ' enabled after load.
                If Not IO.File.Exists(mTxtWordvorlage.Text) OrElse Not IO.File.Exists(mTxtReference.Text) OrElse mTxtReferenceTable.Text.Length <= 0 Then
                    MessageBox.Show(String.Format("Bitte überprüfen Sie Ihre Angaben{0}und versuchen Sie es dann erneut.", Environment.NewLine), _
                                    "Optionen nicht vollständig", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation)
                Else
                    '--- gegebenenfalls: Frage nachdem "Ok" weil es auch "etwas" dauern könnte ...
                    Select Case MessageBox.Show(String.Format("Das Vorbereiten der Serienbriefe kann je nach Anzahl der Serien entsprechend lange andauern.{0}Wollen Sie trotzdem fortfahren?", Environment.NewLine), _
                                                                "Lang andauernder Job", _
                                                                MessageBoxButtons.YesNo, _
                                                                MessageBoxIcon.Question)
                        ' Any answer other than Yes leaves the fields unchanged and starts
                        ' nothing.
                        Case Windows.Forms.DialogResult.No
                            '--- nichts tun
                        Case Windows.Forms.DialogResult.Yes
                            '--- Job starten
                            mWordVorlageFullPath = mTxtWordvorlage.Text
                            mExcelReference = mTxtReference.Text
                            mExcelTable = mTxtReferenceTable.Text

                            BackgroundProcessSerienPdf()

                    End Select
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the calling thread and returns only when the Word job has finished. On success it
    ''' lists every file of the job's PDF folder, merges them through FillDokumente with the list
    ''' passed to the constructor, stores the result in mBriefe when it is set, and closes the
    ''' dialog.
    ''' </summary>
    Private Sub BackgroundProcessSerienPdf()
        JobIsRunning = True

        Try
            '----------------------------------------------------------------------
            Dim clsBrief As AppService.JobService.Briefversand.clsBriefversand
            Dim job As New AppService.Office.clsWordSerienbrief(mWordVorlageFullPath, mExcelReference, mExcelTable)

            ' The return value decides between filling the list and stopping.
            Dim jobOk As Boolean = job.JobCreateDoc2Pdf
            ' A failed job adds nothing and leaves the dialog open.
            If Not jobOk Then Return

            '--- Auftragsliste nun einfüllen
            Dim pdfOrdnerSource() As String = IO.Directory.GetFiles(job.DestinationPathOfPdf)
            Dim listOfDocumente As New List(Of AppService.Data.Briefversand)
            Dim indexOfDocumente As Integer = 0

            For indexOfDocumente = 0 To pdfOrdnerSource.Length - 1
                '--- alle vorhandenen Dateien
                Dim brief As New AppService.Data.Briefversand

                ' Only FullFile is set on each entry; all other properties are left at their
                ' defaults.
                brief.FullFile = pdfOrdnerSource(indexOfDocumente)

                listOfDocumente.Add(brief)
            Next

            '--- Datei-Liste auch eintragen
            clsBrief = New AppService.JobService.Briefversand.clsBriefversand
            ' Gets the new files together with the files listed before the dialog opened; the
            ' returned list is what goes back to the caller.
            Dim serienbriefListe As List(Of AppService.Data.Briefversand) = clsBrief.FillDokumente(listOfDocumente, mFilesInListBefore)

            '--- rückwärts setzen ... die Datei Liste mit den Serienbriefen
            If mBriefe IsNot Nothing Then mBriefe.AllSerienbriefe = serienbriefListe

            MessageBox.Show("Ok, der Serienbrief ist in einzelner Ausfertigung der Auftragsliste hinzugefügt.", _
                            "Serienbriefe vorbereitet", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
        Catch ex As Exception
            ' A failed Office job (a missing template, an unknown table) is reported, and the
            ' dialog stays open for another try.
            MessageBox.Show(ex.Message, My.Resources.Forms.frmPrepareSerialPrint_Titel, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Leaving the Catch skips Me.Close, so the dialog stays open after an error; the
            ' Finally still runs.
            Return
        Finally
            ' JobIsRunning has to be cleared before Me.Close, or FormClosing would cancel this close
            ' and show the still-running message; also when the job fails.
            JobIsRunning = False
        End Try
        ' Reached only when the job reported success and no exception was thrown.
        Me.Close()

    End Sub
#End Region
#Region "Document Settings"
#Region "Actions"
    ''' <summary>
    ''' Together with TextChanged this keeps the button state in step with the table name as it is
    ''' typed.
    ''' </summary>
    Private Sub mTxtReferenceTable_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mTxtReferenceTable.Validated
        SetActivateJobButton()
    End Sub

    Private Sub mTxtReferenceTable_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mTxtReferenceTable.TextChanged
        SetActivateJobButton()
    End Sub


    ''' <summary>
    ''' One handler serves both file buttons. The button's lowercased name chooses the dialog title,
    ''' the filter (.docx or .xlsx) and the text box that receives the chosen path.
    ''' </summary>
    Private Sub Serienbrief_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnWordvorlage.Click, mBtnReference.Click
        Dim oButton As Button = TryCast(sender, Button)

        If oButton IsNot Nothing Then
            Dim fdText As String = String.Empty
            Dim fdFilter As String = String.Empty
            Dim fullFile As String

            '--- Dialog konfigurieren
            Select Case oButton.Name.ToLower
                Case mBtnWordvorlage.Name.ToLower
                    fdText = "Wordvorlage auswählen"
                    fdFilter = "Word-Datei (*.docx) |*.docx"
                Case mBtnReference.Name.ToLower
                    fdText = "Excel-Verknüpfung auswählen"
                    fdFilter = "Verknüpfte Excel-Datei (*.xlsx) |*.xlsx"
                Case Else
                    ' A button other than the two file buttons leaves without updating the button
                    ' state.
                    Exit Sub
            End Select

            With mOpenFileDialog
                .Multiselect = False
                .Title = fdText
                .Filter = fdFilter
                ' Cleared so the dialog does not offer the file chosen through the other button.
                .FileName = String.Empty

                ' On Cancel the text boxes keep their old values, but the button state is still
                ' refreshed below.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    fullFile = mOpenFileDialog.FileName

                    Select Case oButton.Name.ToLower
                        Case mBtnWordvorlage.Name.ToLower
                            mTxtWordvorlage.Text = fullFile
                        Case mBtnReference.Name.ToLower
                            mTxtReference.Text = fullFile
                        Case Else
                            Exit Sub
                    End Select

                End If
            End With
        End If

        SetActivateJobButton()
    End Sub

    ''' <summary>
    ''' Example: the template exists, the workbook path points to a deleted file and the table name
    ''' is filled in; the second test fails, mHasAllParameterToStartJob becomes False and the button
    ''' stays disabled, even with a usable Office.
    ''' </summary>
    Private Sub SetActivateJobButton()
        If Not IO.File.Exists(mTxtWordvorlage.Text) OrElse _
           Not IO.File.Exists(mTxtReference.Text) OrElse _
           mTxtReferenceTable.Text.Length <= 0 Then

            mHasAllParameterToStartJob = False
        Else
            mHasAllParameterToStartJob = True
        End If

        ' Both conditions are required, so an unsuitable Office version keeps the button disabled
        ' even when all inputs are valid.
        mCmbPreparePdf.Enabled = mHasAllParameterToStartJob AndAlso mOfficeVersionOk

    End Sub
#End Region
#End Region
End Class
