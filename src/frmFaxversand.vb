' Collects PDF files into a fax order held in clsFax.FaxOrder, sends the order file by file to the
' fax web service, and shows each file's cost and result. Files come from the open dialog, drag
' and drop, or the serial letter dialog. Each path runs through GetFaxList, which asks for one fax
' number, and then through clsFax.FillDokumente, which merges the new entries into the order.
' After every change to FaxOrder, SetAndFillDataGridHeadline rebuilds the list view from it and
' ActivateButton re-checks the send button, so list rows match order entries by position. An order
' can also be saved to a file, loaded back, and exported as a table.
Imports System.ComponentModel
Imports System.Threading

Imports ClientTerminal.AppService.Data
Imports ClientTerminal.AppService.JobService.Faxversand
Imports ClientTerminal.AppService.Forms.FaxVersand.Transporter
Imports ClientTerminal.Common
Imports ClientTerminal.Schnittstelle.WebService.AppService.Partner
Imports ClientTerminal.Schnittstelle.WebService.AppService.Login
Imports ClientTerminal.Standard
Imports ClientTerminal.Print
Imports ClientTerminal.WebserviceFaxVersand

Public Class frmFaxversand
    ''' <summary>
    ''' Incremented after each accepted open-file dialog; no shown code reads it.
    ''' </summary>
    Private mFileCounter As Integer = 0
    ''' <summary>
    ''' Path handed to PrintoutOnLocalPrinter. It is set just before each print thread starts, and
    ''' the thread reads the field when it runs.
    ''' </summary>
    Private mPrintFile As String = String.Empty
    ''' <summary>
    ''' True while JobSendFaxRunning works through the order; doClose refuses to close the form
    ''' while it is set.
    ''' </summary>
    Private mJobPostIsRunning As Boolean = False
    Private clsf As New Standard.Funktionen
    Private clsC As New clsPartner
    Private clsFax As New clsFaxversand
    Private pLogin As clsLogin
    ''' <summary>
    ''' Balance in hundredths as returned by clsFax.GetCurrentBudget. SetCurrentBudget sets it, and
    ''' ActivateButton compares it with clsFax.MinBudget.
    ''' </summary>
    Private mCurrentBudget As Double = 0
    ''' <summary>
    ''' Copied into clsFax.ProcessStart when sending starts.
    ''' </summary>
    Private mProcessStarted As Boolean = False

    ''' <summary>
    ''' The login is stored before the designer code runs and is used for the budget query, the
    ''' licence check, the web service credentials and the child dialogs.
    ''' </summary>
    Public Sub New(ByVal clsL As clsLogin)
        pLogin = clsL
        InitializeComponent()
    End Sub

    Private Sub frmPrepareOrder__HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        StartHelper()
    End Sub

    Private Sub frmFaxversand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepareGui()
    End Sub

    Private Sub frmPrepareOrder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Setting Cancel to doClose's result keeps the form open whenever doClose returns True.
        e.Cancel = doClose()
    End Sub

    Private Sub mBtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSave.Click
        SaveFaxAuftragSerial()
    End Sub

    Private Sub mBtnOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnOeffnen.Click
        OpenFaxAuftragSerial()
    End Sub

    Private Sub PrepareGui()
        Icon = My.Resources.Images.AppconIcon

        Text = My.Resources.Forms.frmFax_Titel
        mCmbStartSendProcess.Text = My.Resources.Forms.Text_Senden
        mCmbAbbrechen.Text = My.Resources.Forms.Text_Schliessen
        mCmbOpenFile.Text = My.Resources.Forms.frmPrepare_CmbOpenFile
        mCmbSerialPrintPreparer.Text = My.Resources.Forms.frmPrepare_Serienbrief
        mLblFileReportInfo.Text = String.Format(My.Resources.Forms.frmPrepare_LblFileReportInfo, "noch keine", "Dokumente")
        mlblGesamtVersandkosten.Text = String.Empty
        mBtnExportieren.Text = My.Resources.Forms.Text_Exportieren
        mBtnEntfernen.Text = My.Resources.Forms.Text_Entfernen
        mBtnOeffnen.Text = My.Resources.Forms.Text_Open
        mBtnSave.Text = My.Resources.Forms.Text_Save

        clsf.SetButtonImage(mCmbStartSendProcess, Enumeration.ButtonImages.Send)
        clsf.SetButtonImage(mCmbAbbrechen, Enumeration.ButtonImages.Leave)
        clsf.SetButtonImage(mCmbOpenFile, Enumeration.ButtonImages.Add)
        clsf.SetButtonImage(mCmbSerialPrintPreparer, Enumeration.ButtonImages.Import)
        clsf.SetButtonImage(mBtnExportieren, Enumeration.ButtonImages.Export)
        clsf.SetButtonImage(mBtnEntfernen, Enumeration.ButtonImages.Delete)
        clsf.SetButtonImage(mBtnOeffnen, Enumeration.ButtonImages.Open)
        clsf.SetButtonImage(mBtnSave, Enumeration.ButtonImages.Save)

        ' The two entries map by index to the views set in mCbListViewStyle_SelectedIndexChanged:
        ' 0 is large icons and 1 is details.
        Dim lStyleNames() As String = {"Grosse Icons", "Details"}
        mCbListViewStyle.Items.AddRange(lStyleNames)

        mProgressBar.Minimum = 0
        mProgressBar.Maximum = 100

        SetAndFillDataGridHeadline()
        ' Set once the columns exist: it fires mCbListViewStyle_SelectedIndexChanged, whose
        ' ListViewResize sizes them.
        mCbListViewStyle.SelectedIndex = 1
        ' ActivateButton runs before SetCurrentBudget, so at this point it compares against the
        ' initial mCurrentBudget of 0.
        ActivateButton()
        SetCurrentBudget()
    End Sub

    Private Sub SetAndFillDataGridHeadline()
        With mListFiles
            'ListFiles leeren und fuellen
            .Clear()
            .Items.Clear()
            .Columns.Clear()

            ' Column 0 holds the full path under a fixed key and is hidden by ListViewResize
            ' giving it width 0.
            .Columns.Add("fullfile")
            .Columns.Add(My.Resources.Forms.frmPrepare_Pdf)
            .Columns.Add(My.Resources.Forms.frmPrepare_Faxnummer)
            .Columns.Add(My.Resources.Forms.frmPrepare_PdfPages)
            .Columns.Add(My.Resources.Forms.frmPrepare_PdfCreated)
            .Columns.Add(My.Resources.Forms.frmPrepare_PdfSize)
            .Columns.Add(My.Resources.Forms.frmPrepare_Sendekosten)
            .Columns.Add(My.Resources.Forms.frmPrepare_SendeStatus)

            ListViewResize()

            ' Rows are added in FaxOrder order. JobSendFaxRunning and DeleteItems depend on this
            ' and treat row index n as order entry n.
            If Not IsNothing(clsFax.FaxOrder) AndAlso clsFax.FaxOrder.Count > 0 Then
                For Each tFax As Faxversand In clsFax.FaxOrder
                    ' One element per column, so a path, number or message that contains ';'
                    ' stays in its own column.
                    Dim lItem() As String = {tFax.FullFile _
                                                , tFax.Pdf _
                                                , tFax.Faxnummer _
                                                , tFax.PdfPageCounter _
                                                , tFax.PdfCreated _
                                                , CStr(Math.Round(tFax.PdfSize, 3)) + " KB" _
                                                , String.Format(My.Resources.Forms.Text_Euroformat, tFax.Sendekosten * 0.01) _
                                                , tFax.Message}
                    Dim tListItem As New ListViewItem(lItem)
                    tListItem.ToolTipText = tFax.Pdf
                    .Items.Add(tListItem)
                    ' The Tag keeps the fax number so EditItem can pass it to the number dialog as
                    ' the current value.
                    tListItem.Tag = tFax.Faxnummer
                Next
            End If
        End With

        Dim tDokumentAnzahl, tWortDokument As String
        tDokumentAnzahl = String.Empty
        tWortDokument = String.Empty

        ' The outer test already requires at least one entry, so the Case 0 branch is never taken
        ' here. An empty or missing order goes to the Else branch with the same "noch keine"
        ' wording.
        If Not IsNothing(clsFax.FaxOrder) AndAlso clsFax.FaxOrder.Count > 0 Then
            Select Case clsFax.FaxOrder.Count
                Case 0
                    tDokumentAnzahl = "noch keine"
                    tWortDokument = "Dokumente"
                Case 1
                    tDokumentAnzahl = clsFax.FaxOrder.Count
                    tWortDokument = "Dokument"
                Case Else
                    tDokumentAnzahl = clsFax.FaxOrder.Count
                    tWortDokument = "Dokumente"
            End Select
        Else
            tDokumentAnzahl = "noch keine"
            tWortDokument = "Dokumente"
        End If

        mLblFileReportInfo.Text = String.Format(My.Resources.Forms.frmPrepare_LblFileReportInfo, tDokumentAnzahl, tWortDokument)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, removes the order entries behind the selected rows, and rebuilds the
    ''' list. It returns True whether or not anything was removed.
    ''' </summary>
    Private Function DeleteItems() As Boolean
        If mListFiles.SelectedItems.Count > 0 Then
            Dim tDialogresult As DialogResult = MessageBox.Show(My.Resources.Messages.Entfernen_MsgText, My.Resources.Messages.Entfernen_MsgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If tDialogresult.Equals(DialogResult.Yes) Then
                Dim lAnzahlEntfernt As Integer = 0
                ' SelectedItems are visited in ascending index order. Each removal moves the later
                ' entries down by one, so lAnzahlEntfernt is subtracted to reach the same order
                ' entry.
                For Each tmyListViewItem As ListViewItem In mListFiles.SelectedItems
                    ' This is the row index in the list view. The list view is not changed until
                    ' the loop ends, so these indices still describe the original order.
                    Dim lidx As Integer = tmyListViewItem.Index
                    If lidx - lAnzahlEntfernt >= 0 AndAlso clsFax.FaxOrder.Count >= lidx - lAnzahlEntfernt Then
                        clsFax.FaxOrder.RemoveAt(lidx - lAnzahlEntfernt)
                        lAnzahlEntfernt = lAnzahlEntfernt + 1
                    End If
                Next
                SetAndFillDataGridHeadline()
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Splits the list width by percentages. For a width of 800, one percent is 8, so columns 1 to
    ''' 6 get 144, 104, 144, 104, 104 and 192. The status column 7 keeps its own width.
    ''' </summary>
    Private Sub ListViewResize()
        With mListFiles
            Dim w As Integer = .Width

            .Columns(0).Width = 0
            .Columns(1).Width = 18 * (w * 0.01)
            .Columns(2).Width = 13 * (w * 0.01)
            .Columns(3).Width = 18 * (w * 0.01)
            .Columns(4).Width = 13 * (w * 0.01)
            .Columns(5).Width = 13 * (w * 0.01)
            .Columns(6).Width = 24 * (w * 0.01)
        End With
    End Sub

    Private Sub StartHelper()
        ' The help page is shown through the Standard.Helper constructor; the instance itself is
        ' not kept.
        Dim tHandModul As New Standard.Helper(Enumeration.HelpPage.Faxsenden)
    End Sub

    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                StartHelper()
            Case Keys.Delete
                ' Delete and F1 are handled at form level, so they work whichever control has
                ' focus.
                DeleteItems()
        End Select
    End Sub

    Private Sub mCmbOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbOpenFile.Click
        With mOpenFileDialog
            .Multiselect = True
            .Title = "PDF-Dateien auswählen, die per Fax gesendet werden."
            .Filter = "Adobe PDF-Dateien (*.pdf) |*.pdf"
            .FileName = String.Empty

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim fn As String() = mOpenFileDialog.FileNames

                ' New entries are passed in together with the current order, and the merged list
                ' returned by FillDokumente replaces FaxOrder.
                clsFax.FaxOrder = clsFax.FillDokumente(GetFaxList(fn), clsFax.FaxOrder)
                SetAndFillDataGridHeadline()
                ActivateButton()
                mFileCounter += 1
            End If
        End With
    End Sub

    Private Sub mListFiles_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles mListFiles.DragOver
        ' Accepts any dropped files. FillDokumente skips files in which it finds no page.
        If e.Data.GetDataPresent("FileDrop") Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub mListFiles_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles mListFiles.DragDrop
        If e.Data.GetDataPresent("FileDrop") Then
            ' The second argument allows conversion to the FileDrop format. The result is an array
            ' of full paths, the same shape as FileNames from the open dialog.
            Dim fn As String() = CType(e.Data.GetData("FileDrop", True), String())

            clsFax.FaxOrder = clsFax.FillDokumente(GetFaxList(fn), clsFax.FaxOrder)
            SetAndFillDataGridHeadline()
            ActivateButton()

            ' The drop is reported back with no effect, so the source application is not told to
            ' move or delete its files.
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Chosen, dropped or merged files get their fax number here.
    ''' </summary>
    Private Function GetFaxList(ByVal aFiles As String()) As List(Of Faxversand)
        ' Each file becomes a fresh Faxversand with only FullFile and Faxnummer set; the remaining
        ' fields are left to FillDokumente.
        Dim tFaxList As New List(Of Faxversand)

        ' All files handed over in one call share a single fax number. If no number is
        ' entered, an empty list is passed on to FillDokumente.
        Dim tFaxnummer As String = GetFaxnummer(String.Empty)
        If Not IsNothing(tFaxnummer) AndAlso tFaxnummer.Length > 0 Then
            For Each tfilename As String In aFiles
                Dim tFax As New Faxversand
                With tFax
                    .FullFile = tfilename
                    .Faxnummer = tFaxnummer
                End With
                tFaxList.Add(tFax)
            Next
        End If

        Return tFaxList
    End Function

    Private Sub mListFiles_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mListFiles.DoubleClick
        EditItem()
    End Sub

    ''' <summary>
    ''' Changes the fax number of the single selected row. It returns False unless exactly one row
    ''' is selected; otherwise it returns True, even when the dialog gives back no number.
    ''' </summary>
    Private Function EditItem() As Boolean
        If Not mListFiles.SelectedItems.Count = 1 Then
            Return False
        Else
            Dim lIndex As Integer = 0
            ' The position is found by walking the items up to the selected one. With the ordering
            ' kept by SetAndFillDataGridHeadline, that position is the index into FaxOrder.
            For Each tItem As ListViewItem In mListFiles.Items
                If tItem.Equals(mListFiles.SelectedItems(0)) Then
                    Exit For
                End If
                lIndex += 1
            Next

            Dim tFaxnummer As String = CStr(mListFiles.SelectedItems(0).Tag)
            Dim tFaxEmpfaengerReturn As String = GetFaxnummer(tFaxnummer)
            ' An empty or missing number from the dialog leaves the order unchanged.
            If Not IsNothing(tFaxEmpfaengerReturn) AndAlso tFaxEmpfaengerReturn.Length > 0 Then
                Dim n As Integer = 0
                Dim tFaxpool As New List(Of Faxversand)
                ' The list is rebuilt from the same entry objects, with only the entry at lIndex
                ' given the new number, and then reassigned to FaxOrder.
                For Each tFax As Faxversand In clsFax.FaxOrder
                    If n = lIndex Then
                        With tFax
                            .Faxnummer = tFaxEmpfaengerReturn
                        End With
                    End If
                    tFaxpool.Add(tFax)
                    n += 1
                Next
                clsFax.FaxOrder = tFaxpool
                SetAndFillDataGridHeadline()
                ActivateButton()
            End If

            Return True
        End If
    End Function

    ''' <summary>
    ''' The number is read back from tEmpfaenger after the modal dialog closes, so frmFaxnummer
    ''' returns its result through that object. An empty argument leaves the field unset in the
    ''' dialog.
    ''' </summary>
    Private Function GetFaxnummer(ByVal aFaxnummer As String) As String
        Dim tEmpfaenger As New FaxEmpfaenger
        If Not String.IsNullOrEmpty(aFaxnummer) Then
            tEmpfaenger.FaxnummerEmpfaenger = aFaxnummer
        End If

        Dim FaxnummerFormular As New frmFaxnummer(pLogin, tEmpfaenger)
        FaxnummerFormular.ShowDialog()

        Return tEmpfaenger.FaxnummerEmpfaenger
    End Function

    ''' <summary>
    ''' Sending is possible only for an active customer whose balance is above clsFax.MinBudget and
    ''' whose order has at least one entry. For example, with MinBudget 500 and a balance of 500,
    ''' the button stays disabled because the comparison is strict.
    ''' </summary>
    Private Sub ActivateButton()
        If pLogin.IsAktivkunde AndAlso mCurrentBudget > clsFax.MinBudget AndAlso Not IsNothing(clsFax) AndAlso Not IsNothing(clsFax.FaxOrder) AndAlso clsFax.FaxOrder.Count > 0 Then
            mCmbStartSendProcess.Enabled = True
        Else
            mCmbStartSendProcess.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True to cancel closing. A running job always cancels. An active customer with rows
    ''' still listed is asked first, and only Yes lets the form close. In every other case the form
    ''' closes.
    ''' </summary>
    Private Function doClose() As Boolean
        'Pruefen ob noch etwas ansteht uns nachfragen, ob das Formular geschlossen werden darf
        If mJobPostIsRunning Then
            MessageBox.Show(String.Format("{1}{0}{2}", Environment.NewLine, My.Resources.Messages.SendeVorgang_MsgText, My.Resources.Messages.BitteWartenBisJobEnde_MsgText), My.Resources.Messages.JobIsRunning_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        ElseIf pLogin.IsAktivkunde AndAlso mListFiles.Items.Count > 0 Then
            Dim rc As DialogResult = MessageBox.Show(String.Format(My.Resources.Messages.SendenNichtStarten_MsgText, Environment.NewLine, clsFax.FaxOrder.Count), My.Resources.Messages.Feedback_MsgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Return Not rc.Equals(DialogResult.Yes)
        Else
            Return False
        End If
    End Function

    Private Sub OpenFaxAuftragSerial()
        ' Open and save use the same extension from GetFileExtension, so files written by
        ' SaveFaxAuftragSerial match this filter.
        Dim tFileExtension As String = clsf.GetFileExtension(Enumeration.Kostenstelle.FaxOnlineSenden)
        Dim tFullfile As String = String.Empty

        With mOpenFileDialog
            .Title = My.Resources.Forms.text_OpenFiledialog
            .Filter = String.Format("{0}-Dateien (*{1}) |*{2}", My.Resources.Forms.frmFax_Titel, tFileExtension, tFileExtension)
            .FileName = String.Empty

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                tFullfile = mOpenFileDialog.FileName
                ' The loaded list replaces the current order completely; it is not merged like
                ' files added through GetFaxList.
                clsFax.FaxOrder = clsFaxversand.Load(tFullfile)
                SetAndFillDataGridHeadline()
                ActivateButton()
            End If
        End With
    End Sub

    Private Sub SaveFaxAuftragSerial()
        ' An order that is Nothing or empty is rejected before the save dialog.
        If IsNothing(clsFax.FaxOrder) OrElse clsFax.FaxOrder.Count <= 0 Then
            MessageBox.Show(String.Format("{1}{0}{2}", Environment.NewLine, My.Resources.Messages.FaxAuftragVervollstaendigen_MsgText, My.Resources.Messages.JobErneutStarten_MsgText), My.Resources.Messages.FaxAuftragVervollstaendigen_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim tFileExtension As String = clsf.GetFileExtension(Enumeration.Kostenstelle.FaxOnlineSenden)

            Dim tNow As Date = System.DateTime.Now
            ' Month, day, hour, minute and second are padded to two digits. Month 4, day 3 and a
            ' time of 9:05:07 give "Fax-<year>-04-03 090507" followed by the extension.
            Dim tStandardFilename As String = String.Format("Fax-{0}-{1}-{2} {3}{4}{5}{6}", tNow.Year _
                                                         , IIf(tNow.Month < 10, String.Format("0{0}", tNow.Month), tNow.Month) _
                                                         , IIf(tNow.Day < 10, String.Format("0{0}", tNow.Day), tNow.Day) _
                                                         , IIf(tNow.Hour < 10, String.Format("0{0}", tNow.Hour), tNow.Hour) _
                                                         , IIf(tNow.Minute < 10, String.Format("0{0}", tNow.Minute), tNow.Minute) _
                                                         , IIf(tNow.Second < 10, String.Format("0{0}", tNow.Second), tNow.Second) _
                                                         , tFileExtension)
            Dim tFullfile As String = String.Empty

            With mSaveFileDialog
                .Title = My.Resources.Forms.frmSms_SpeichernUnter
                .Filter = String.Format("{0}-Dateien (*{1}) |*{2}", My.Resources.Forms.frmFax_Titel, tFileExtension, tFileExtension)
                .FileName = tStandardFilename

                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    tFullfile = mSaveFileDialog.FileName
                    ' clsFax.Save writes the order held in clsFax, not the rows of the list view.
                    clsFax.Save(tFullfile)
                    MessageBox.Show("Fax-Auftrag erfolgreich gespeichert.", "Erfolgreich gespeichert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End With
        End If
    End Sub

    Private Sub SetCurrentBudget()
        mCurrentBudget = clsFax.GetCurrentBudget(pLogin)
        ' The balance is kept in hundredths and shown with two decimals: 1234 becomes 12.34 before
        ' it is placed in Text_Euroformat.
        mLblGuthaben.Text = String.Format("{1}:{0}{2}", Environment.NewLine, My.Resources.Forms.Text_AktuellesGuthaben, String.Format(My.Resources.Forms.Text_Euroformat, Math.Round(mCurrentBudget * 0.01, 2).ToString("N2")))
    End Sub

    ''' <summary>
    ''' The budget is read again after sending, so the balance label shows what the sent faxes
    ''' consumed.
    ''' </summary>
    Private Sub mCmbStartSendProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbStartSendProcess.Click
        ' An empty order does nothing. Otherwise the process flag is set and the licence is
        ' checked again.
        If clsFax.FaxOrder.Count <= 0 Then
        Else
            mProcessStarted = True
            clsFax.ProcessStart = mProcessStarted

            If Not clsFax.ProcessStart Then
                Exit Sub
            End If

            ' The licence state is read again from the server through FirstLogin, so a customer
            ' whose status has changed since login is stopped here.
            pLogin.IsAktivkunde = pLogin.FirstLogin(pLogin.Username, pLogin.Password)
            If Not pLogin.IsAktivkunde Then
                MessageBox.Show(String.Format("{0}{1}{2}", My.Resources.Messages.NoLicence_MsgText, Environment.NewLine, My.Resources.Messages.VersandNichtMoeglich_MsgText), My.Resources.Messages.NoLicence_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Orders of four or more rows need a confirmation before the long job starts;
            ' answering No leaves the order unsent.
            If mListFiles.Items.Count > 3 Then
                Dim rc As DialogResult = MessageBox.Show(String.Format(My.Resources.Messages.LangerJob_MsgText, Environment.NewLine, mListFiles.Items.Count), My.Resources.Messages.LangerJob_MsgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Select Case rc
                    Case DialogResult.Yes
                        SetFormSendProcessAvailable(False)
                        JobSendFaxRunning()
                    Case DialogResult.No
                        Exit Sub
                End Select
            Else
                SetFormSendProcessAvailable(False)
                JobSendFaxRunning()
            End If
            SetCurrentBudget()
        End If
    End Sub

    ''' <summary>
    ''' Sends each order entry whose file exists to the fax web service in list order, then reports
    ''' the totals. Results go both to the matching list row (colour, cost, message) and back into
    ''' the entry's Sendekosten and Message, so a later save or export includes them.
    ''' </summary>
    Private Sub JobSendFaxRunning()
        mJobPostIsRunning = True

        mProgressBar.Value = 0

        ' A new GUID is the folder key for the first upload. After each reply it is replaced by
        ' the server's Folder attribute, so later files are sent with the folder the server
        ' returned.
        Dim tOrderFolder As String = Guid.NewGuid.ToString
        Dim tResultMessage As String = String.Empty
        Dim lCounter As Integer = 0
        Dim dTotalSendCosts As Double = 0
        Dim lSuccessCounter As Integer = 0
        Dim lUnsuccessCounter As Integer = 0
        Try
            Dim ws As New WebserviceFaxVersand.WebServiceFaxversand
            ws.Url = clsf.SetWebServiceUrl(Enumeration.WebService.Faxversand)

            For Each tFax As Faxversand In clsFax.FaxOrder
                Dim tfullfilename As String = tFax.FullFile
                ' Counted for every entry, so row lCounter - 1 stays the row of this entry even
                ' after a missing file.
                lCounter += 1

                ' A missing file is skipped silently. Its row keeps its colour and texts and is
                ' not counted as a success or a failure.
                If IO.File.Exists(tfullfilename) Then
                    Dim fs As New System.IO.FileStream(tfullfilename, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
                    Dim tFileLength As Long = fs.Length
                    ' The array bound is length minus one because VB array declarations give the
                    ' upper index, so the buffer holds exactly tFileLength bytes.
                    Dim tFileData() As Byte = New Byte(tFileLength - 1) {}
                    Dim Success As Integer

                    fs.Read(tFileData, 0, Convert.ToInt32(fs.Length))
                    fs.Close()
                    ' Progress is this entry's position over the whole order. The second of five
                    ' entries sets the bar to 40.
                    mProgressBar.Value = IIf(lCounter > 0, Math.Round((lCounter / clsFax.FaxOrder.Count) * 100, 0), 0)

                    Success = -1
                    Dim dCosts As Double = 0

                    'Success: -1 wenn keine Verarbeitung von dem Webservice stattgefunden hat.
                    For Each serverAntwortknoten As System.Xml.XmlNode In ws.SendFile(pLogin.Username, pLogin.Password, tOrderFolder, tFileData, My.Computer.FileSystem.GetFileInfo(tfullfilename).Name, tFax.Faxnummer, tFax.Test).ChildNodes
                        ' Only the first child node of the reply is read. The attribute strings
                        ' are converted to Integer and Double on assignment.
                        Success = serverAntwortknoten.Attributes.GetNamedItem("TransferSuccessfully").InnerText
                        dCosts = serverAntwortknoten.Attributes.GetNamedItem("Verkaufskosten").InnerText
                        tOrderFolder = serverAntwortknoten.Attributes.GetNamedItem("Folder").InnerText
                        tResultMessage = serverAntwortknoten.Attributes.GetNamedItem("Message").InnerText
                        Exit For
                    Next

                    ' Only 1 means the transfer succeeded. The start value of -1, left when the
                    ' reply has no child node, and every other value colour the row red.
                    Select Case Success
                        Case 1
                            mListFiles.Items.Item(lCounter - 1).ForeColor = Color.DarkGreen
                            With mListFiles.Items.Item(lCounter - 1)
                                .SubItems(6).Text = String.Format(My.Resources.Forms.Text_Euroformat, (dCosts * 0.01).ToString("N2"))
                                tFax.Sendekosten = dCosts
                            End With
                            lSuccessCounter += 1
                            If clsFax.Printout Then
                                mPrintFile = tfullfilename
                                ' Printing runs on its own thread so the send loop does not wait
                                ' for the printer.
                                Dim tPrintoutThread As New Thread(AddressOf PrintoutOnLocalPrinter)
                                tPrintoutThread.Start()
                            End If
                        Case Else
                            mListFiles.Items.Item(lCounter - 1).ForeColor = Color.DarkRed
                            With mListFiles.Items.Item(lCounter - 1)
                                .SubItems(6).Text = String.Format(My.Resources.Forms.Text_Euroformat, (dCosts * 0.01))
                                tFax.Sendekosten = dCosts
                            End With
                            lUnsuccessCounter += 1
                    End Select

                    With mListFiles.Items.Item(lCounter - 1)
                        .SubItems(7).Text = tResultMessage
                        tFax.Message = tResultMessage
                    End With
                    ' The total adds the returned cost of failed transfers as well as successful
                    ' ones. It is shown in hundredths converted, so 275 becomes 2.75.
                    dTotalSendCosts += dCosts
                End If
            Next

            SetFormSendProcessAvailable()

            Dim tJobResult As String = String.Empty
            ' The summary counts only files that were found and sent; a missing file adds to
            ' neither counter.
            Select Case lSuccessCounter + lUnsuccessCounter
                Case 0
                    tJobResult += My.Resources.Messages.Briefversand_KeinDokumentVersendet_MsgText
                Case 1
                    tJobResult += My.Resources.Messages.Briefversand_EinDokumentVersendet_MsgText
                Case Is > 1
                    tJobResult += String.Format(My.Resources.Messages.Briefversand_MehrereDokumenteVersendet_MsgText, lSuccessCounter + lUnsuccessCounter)
            End Select

            Dim tSuccessResult As String = String.Empty
            Select Case lSuccessCounter
                Case 0
                Case 1
                    tSuccessResult += My.Resources.Messages.Briefversand_EinDokumentDavonUebermittelt
                Case Is > 1
                    tSuccessResult += String.Format(My.Resources.Messages.Briefversand_MehrereDokumenteDavonUebermittelt, lSuccessCounter)
            End Select

            Dim tUnsuccessResult As String = String.Empty
            Select Case lUnsuccessCounter
                Case 0
                Case 1
                    tUnsuccessResult += My.Resources.Messages.Briefversand_EinDokumentDavonNichtUebermittelt
                Case Is > 1
                    tUnsuccessResult += String.Format(My.Resources.Messages.Briefversand_MehrereDokumentDavonNichtUebermittelt, lUnsuccessCounter)
            End Select

            ' The success and failure lines are appended only when their counters are above zero,
            ' each on its own line below the total.
            MessageBox.Show(tJobResult & IIf(lSuccessCounter > 0, Environment.NewLine + tSuccessResult, String.Empty) & IIf(lUnsuccessCounter > 0, Environment.NewLine + tUnsuccessResult, String.Empty), My.Resources.Messages.Uebermittlungsstatus_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

            mlblGesamtVersandkosten.Text = String.Format(My.Resources.Forms.frmPrepareOrder_Auftragswert, Format(dTotalSendCosts * 0.01, "0.00"))
        Catch ex As Exception
            SetFormSendProcessAvailable()
            MessageBox.Show(My.Resources.Messages.ErrorBeimSenden_MsgText, My.Resources.Messages.ErrorBeimSenden_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on both paths, so the bar is back at zero after every job.
            mProgressBar.Value = 0
            mProgressBar.Update()
        End Try

        ' Placed after the Try block, so the flag is cleared after both normal and failed runs.
        mJobPostIsRunning = False
    End Sub

    ''' <summary>
    ''' False shows the wait cursor and locks the list during sending; the default True restores
    ''' both.
    ''' </summary>
    Private Function SetFormSendProcessAvailable(Optional ByVal IsActivate As Boolean = True) As Boolean
        Const cIsInactive As Boolean = False
        Const cIsActive As Boolean = True

        Select Case IsActivate
            Case cIsInactive
                Cursor.Current = Cursors.WaitCursor
                mListFiles.Enabled = False
            Case cIsActive
                Cursor.Current = Cursors.Default
                mListFiles.Enabled = True
        End Select
    End Function

    Private Sub mCmbAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbAbbrechen.Click
        Close()
    End Sub

    Private Sub mBtnEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnEntfernen.Click
        DeleteItems()
    End Sub

    Private Sub mCbListViewStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mCbListViewStyle.SelectedIndexChanged
        Select Case mCbListViewStyle.SelectedIndex
            Case 0
                mListFiles.View = View.LargeIcon
            Case 1
                mListFiles.View = View.Details
        End Select

        ' Columns are resized after every view change, including the first selection made in
        ' PrepareGui.
        ListViewResize()
    End Sub

    ''' <summary>
    ''' The Word mail merge of the letters makes one PDF per record. They are added to the order
    ''' with one fax number asked as in mCmbOpenFile_Click.
    ''' </summary>
    Private Sub mCmbSerialPrintPreparer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbSerialPrintPreparer.Click
        Dim tSerienListe As New AppService.Forms.Briefversand.Transporter.SerienbriefListe
        Dim tFrmSerialPrint As New frmBriefversandSerial(pLogin, tSerienListe)
        tFrmSerialPrint.ShowDialog()

        ' If the serial letter dialog returns no letters, the order is left as it was and no
        ' number is asked.
        If Not IsNothing(tSerienListe.AllSerienbriefe) AndAlso tSerienListe.AllSerienbriefe.Count > 0 Then
            Dim tFiles As New List(Of String)
            For Each tBrief As AppService.Data.Briefversand In tSerienListe.AllSerienbriefe
                tFiles.Add(tBrief.FullFile)
            Next

            clsFax.FaxOrder = clsFax.FillDokumente(GetFaxList(tFiles.ToArray), clsFax.FaxOrder)
            SetAndFillDataGridHeadline()
            ActivateButton()
        End If
    End Sub

    Private Sub mBtnExportieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnExportieren.Click
        ' The eight headers follow the same column order as the list view, with the full path
        ' first.
        Dim tRowHeader() As String = Split(String.Format("{0};{1};{2};{3};{4};{5};{6};{7}" _
                                                         , My.Resources.Forms.frmPrepare_AbsoluterPfad _
                                                         , My.Resources.Forms.frmPrepare_Pdf _
                                                         , My.Resources.Forms.frmPrepare_Faxnummer _
                                                         , My.Resources.Forms.frmPrepare_PdfPages _
                                                         , My.Resources.Forms.frmPrepare_PdfCreated _
                                                         , My.Resources.Forms.frmPrepare_PdfSize _
                                                         , My.Resources.Forms.frmPrepare_Sendekosten _
                                                         , My.Resources.Forms.frmPrepare_SendeStatus), ";")
        Dim tHeaderList As New List(Of String)(tRowHeader)

        ' Pairs of column number and format for frmExport: the size is column 6 and the costs
        ' column 7. They must be renumbered if the header order above changes.
        Dim tFormatList As New List(Of String)
        tFormatList.Add(String.Format("{0};{1}", 6, My.Resources.Forms.Text_Format_KB))
        tFormatList.Add(String.Format("{0};{1}", 7, My.Resources.Forms.Text_Format_Euro))

        ' The column keys used below must exist in the table that clsFax.ExportDatatable returns.
        Dim tDataTable As DataTable = clsFax.ExportDatatable
        If Not IsNothing(clsFax.FaxOrder) Then
            For Each tFax As Faxversand In clsFax.FaxOrder
                Dim tRow As DataRow = tDataTable.NewRow
                tRow.Item("fullfile") = tFax.FullFile
                tRow.Item("Pdf") = tFax.Pdf
                tRow.Item("Faxnummer") = tFax.Faxnummer
                tRow.Item("PdfPageCounter") = tFax.PdfPageCounter
                tRow.Item("PdfCreated") = tFax.PdfCreated
                tRow.Item("PdfSize") = tFax.PdfSize
                ' Costs are converted from hundredths and rounded to two places for the export:
                ' 275 becomes 2.75.
                tRow.Item("Sendekosten") = Math.Round(tFax.Sendekosten * 0.01, 2)
                tRow.Item("Message") = tFax.Message
                tDataTable.Rows.Add(tRow)
            Next
        End If

        Dim tFrmExport As New frmExport(pLogin, tDataTable, tHeaderList, tFormatList, Enumeration.Exporttyp.Excel)
        tFrmExport.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs on the print thread started in JobSendFaxRunning and prints the file named by
    ''' mPrintFile at the time it runs.
    ''' </summary>
    Private Sub PrintoutOnLocalPrinter()
        Dim tPrinter As New PrintProcessClass
        tPrinter.PrintFile(mPrintFile)
    End Sub

End Class
