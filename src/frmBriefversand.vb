' A Windows Forms dialog that collects PDF files into a letter-mailing order, lists them, and
' uploads each one to a mailing web service, then shows the cost and status for each file. The
' order lives in clsBrief.BriefOrder. Each change to it (file dialog, drop, serial-letter dialog,
' loading a saved order, deleting rows) is followed by SetAndFillDataGridHeadline, which rebuilds
' the list, so list rows follow BriefOrder order. Most changes also call ActivateButton. Sending
' passes through a parameter dialog, a fresh login check and an optional confirmation before
' JobSendPostRunning loops over the order and writes results into both the list rows and the order
' items. The flag mJobPostIsRunning is shared with the closing handler, and the budget is reloaded
' at load and after each run.
Imports ClientTerminal.Common.Enumeration
Imports ClientTerminal.Schnittstelle.WebService.AppService.Partner
Imports ClientTerminal.Schnittstelle.WebService.AppService.Login
Imports ClientTerminal.AppService.Data
Imports ClientTerminal.AppService.JobService.Briefversand
Imports ClientTerminal.WebServiceBriefversand
Imports ClientTerminal.Standard

Public Class frmBriefversand
    ''' <summary>
    ''' Public counter that starts at 1 and rises by one each time the file dialog is confirmed with
    ''' OK.
    ''' </summary>
    Public mFileCounter As Integer = 1
    ''' <summary>
    ''' Path handed to PrintoutOnLocalPrinter; it is set just before the print thread starts,
    ''' because that thread's start routine takes no argument.
    ''' </summary>
    Private mPrintFile As String = String.Empty
    ''' <summary>
    ''' True while JobSendPostRunning works through the order; doClose reads it to cancel closing
    ''' during a run.
    ''' </summary>
    Private mJobPostIsRunning As Boolean = False

    Private clsf As New Funktionen()
    Private clsC As New clsPartner()
    Private clsBrief As New clsBriefversand()
    ''' <summary>
    ''' Login of the current user; its credentials go with every upload, and its IsAktivkunde flag
    ''' gates the send button and the closing prompt.
    ''' </summary>
    Private pLogin As clsLogin
    ''' <summary>
    ''' Budget as returned by GetCurrentBudget. SetCurrentBudget scales it by 0.01 for display, and
    ''' ActivateButton compares it with MinBudget.
    ''' </summary>
    Private mCurrentBudget As Double = 0

    Public Sub New(ByVal clsL As clsLogin)
        ' Stored before InitializeComponent, so the login is already set by the time the Load
        ' handler runs.
        pLogin = clsL
        InitializeComponent()
    End Sub

    Private Sub frmPrepareOrder__HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        StartHelper()
    End Sub

    Private Sub frmBriefversand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepareGui()
    End Sub

    Private Sub frmPrepareOrder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' doClose returns True to keep the form open, and that value becomes e.Cancel.
        e.Cancel = doClose()
    End Sub

    Private Sub mBtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSave.Click
        SaveBriefAuftragSerial()
    End Sub

    Private Sub mBtnOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnOeffnen.Click
        OpenBriefAuftragSerial()
    End Sub


    ''' <summary>
    ''' Sets captions and button images from resources, then builds the list, sets the send button
    ''' and loads the budget. ActivateButton runs before SetCurrentBudget, so at that point it
    ''' compares with the initial budget of 0.
    ''' </summary>
    Private Sub PrepareGui()
        Me.Icon = My.Resources.Images.AppconIcon
        Me.Text = My.Resources.Forms.frmPrepare_Titel
        mCmbStartSendProcess.Text = My.Resources.Forms.Text_Senden
        mCmbAbbrechen.Text = My.Resources.Forms.Text_Schliessen
        mCmbOpenFile.Text = My.Resources.Forms.frmPrepare_CmbOpenFile
        mCmbSerialPrintPreparer.Text = My.Resources.Forms.frmPrepare_Serienbrief
        mLblFileReportInfo.Text = String.Format(My.Resources.Forms.frmPrepare_LblFileReportInfo, _
                                                "noch keine", "Dokumente")
        mlblGesamtVersandkosten.Text = String.Empty
        mBtnExportieren.Text = My.Resources.Forms.Text_Exportieren
        mBtnEntfernen.Text = My.Resources.Forms.Text_Entfernen
        mBtnOeffnen.Text = My.Resources.Forms.Text_Open
        mBtnSave.Text = My.Resources.Forms.Text_Save

        clsf.SetButtonImage(mCmbStartSendProcess, ButtonImages.Send)
        clsf.SetButtonImage(mCmbAbbrechen, ButtonImages.Leave)
        clsf.SetButtonImage(mCmbOpenFile, ButtonImages.Add)
        clsf.SetButtonImage(mCmbSerialPrintPreparer, ButtonImages.Import)
        clsf.SetButtonImage(mBtnExportieren, ButtonImages.Export)
        clsf.SetButtonImage(mBtnEntfernen, ButtonImages.Delete)
        clsf.SetButtonImage(mBtnOeffnen, ButtonImages.Open)
        clsf.SetButtonImage(mBtnSave, ButtonImages.Save)

        ' Index 0 selects large icons and index 1 details, matching
        ' mCbListViewStyle_SelectedIndexChanged; the form opens in details view.
        Dim aItem() As String = {"Grosse Icons", "Details"}
        mCbListViewStyle.Items.AddRange(aItem)
        mCbListViewStyle.SelectedIndex = 1

        ' Progress is shown as a percentage of the order, from 0 to 100.
        mProgressBar.Minimum = 0
        mProgressBar.Maximum = 100

        SetAndFillDataGridHeadline()
        ActivateButton()
        SetCurrentBudget()
    End Sub

    ''' <summary>
    ''' Rebuilds columns and rows from BriefOrder from scratch, so it can be called after any change
    ''' to the order; it also updates the document count label.
    ''' </summary>
    Private Sub SetAndFillDataGridHeadline()
        With mListFiles
            .Clear()
            .Items.Clear()
            .Columns.Clear()

            ' Column 0 holds the full path; ListViewResize gives it width 0, and the double-click
            ' handler reads it through Items(I).Text.
            .Columns.Add("fullfile")
            .Columns.Add(My.Resources.Forms.frmPrepare_Pdf)
            .Columns.Add(My.Resources.Forms.frmPrepare_PdfPages)
            .Columns.Add(My.Resources.Forms.frmPrepare_PdfCreated)
            .Columns.Add(My.Resources.Forms.frmPrepare_PdfSize)
            .Columns.Add(My.Resources.Forms.frmPrepare_Sendekosten)
            .Columns.Add(My.Resources.Forms.frmPrepare_SendeStatus)

            ListViewResize()

            ' Rows are added in BriefOrder order, so a row index equals an order index;
            ' DeleteItems and JobSendPostRunning rely on this.
            If clsBrief.BriefOrder IsNot Nothing AndAlso clsBrief.BriefOrder.Count > 0 Then
                For Each bItem As Briefversand In clsBrief.BriefOrder
                    ' One element per column, so a ";" inside a file name or message stays in
                    ' its column. Size is rounded to three decimals. Example: 12.34567 gives
                    ' "12.346 KB".
                    Dim aItemString() As String = {bItem.FullFile, _
                                                        bItem.Pdf, _
                                                        bItem.PdfPageCounter, _
                                                        bItem.PdfCreated, _
                                                        Math.Round(bItem.PdfSize, 3) & " KB", _
                                                        String.Format(My.Resources.Forms.Text_Euroformat, bItem.Sendekosten * 0.01), _
                                                        bItem.Message}

                    ' The first array element becomes the item text (the full path), and the rest
                    ' become sub-items 1 to 6.
                    Dim aItem As New ListViewItem(aItemString)
                    aItem.ToolTipText = bItem.Pdf
                    .Items.Add(aItem)
                Next
            End If


        End With

        ' Fills the label with a count and a noun. No order or an empty one gives "noch keine"
        ' "Dokumente", 1 gives "1" "Dokument", and 4 gives "4" "Dokumente".
        Dim aAnzahl As String = String.Empty
        Dim aWortDokument As String = String.Empty
        If clsBrief.BriefOrder IsNot Nothing AndAlso clsBrief.BriefOrder.Count > 0 Then
            Select Case clsBrief.BriefOrder.Count
                Case 0
                    aAnzahl = "noch keine"
                    aWortDokument = "Dokumente"
                Case 1
                    aAnzahl = clsBrief.BriefOrder.Count
                    aWortDokument = "Dokument"
                Case Else
                    aAnzahl = clsBrief.BriefOrder.Count
                    aWortDokument = "Dokumente"
            End Select
        Else
            aAnzahl = "noch keine"
            aWortDokument = "Dokumente"
        End If
        mLblFileReportInfo.Text = String.Format(My.Resources.Forms.frmPrepare_LblFileReportInfo, aAnzahl, aWortDokument)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes the selected rows from BriefOrder and rebuilds the list;
    ''' it returns True in every path and does not call ActivateButton.
    ''' </summary>
    Private Function DeleteItems() As Boolean
        If mListFiles.SelectedItems.Count > 0 Then
            Dim aDialogResult As DialogResult = MessageBox.Show(My.Resources.Messages.Entfernen_MsgText, My.Resources.Messages.Entfernen_MsgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If aDialogResult.Equals(DialogResult.Yes) Then
                Dim aAnzahlEntfernt As Integer = 0
                ' SelectedItems come in ascending index order, and each removal shifts later
                ' entries down by one, so the index is reduced by the number already removed.
                ' Example: with rows 2 and 5 selected, index 2 goes first, then 5 - 1 = 4 removes
                ' the entry that was at 5.
                For Each item As ListViewItem In mListFiles.SelectedItems
                    '.....pos merker
                    Dim aIndex As Integer = item.Index
                    'Nach dem ersten löschen wird index geändert.....wegen 
                    'rechnen um immer auf den richtigen Eintrag zu kommen
                    If 0 <= aIndex - aAnzahlEntfernt AndAlso clsBrief.BriefOrder.Count >= aIndex - aAnzahlEntfernt Then
                        clsBrief.BriefOrder.RemoveAt(aIndex - aAnzahlEntfernt)
                        aAnzahlEntfernt += 1
                    End If
                Next
                ' The rebuild runs once after all removals, so item.Index inside the loop still
                ' reflects the list as it was before deleting.
                SetAndFillDataGridHeadline()
            End If
        End If


        Return True
    End Function

    ''' <summary>
    ''' Hides column 0 and sizes columns 1 to 6 as 18, 13, 18, 13, 13 and 24 percent of the list
    ''' width, 99 percent in total. Example: a width of 800 gives 144, 104, 144, 104, 104 and 192.
    ''' </summary>
    Private Sub ListViewResize()
        With mListFiles
            Dim aOldWidth As Integer = .Width

            .Columns.Item(0).Width = 0
            .Columns.Item(1).Width = 18 * (aOldWidth * 0.01)
            .Columns.Item(2).Width = 13 * (aOldWidth * 0.01)
            .Columns.Item(3).Width = 18 * (aOldWidth * 0.01)
            .Columns.Item(4).Width = 13 * (aOldWidth * 0.01)
            .Columns.Item(5).Width = 13 * (aOldWidth * 0.01)
            .Columns.Item(6).Width = 24 * (aOldWidth * 0.01)

        End With
    End Sub

    ''' <summary>
    ''' Enables sending only when the user is an active customer, the budget exceeds
    ''' clsBrief.MinBudget and the order has at least one entry.
    ''' </summary>
    Private Sub ActivateButton()
        If pLogin.IsAktivkunde AndAlso mCurrentBudget > clsBrief.MinBudget AndAlso clsBrief IsNot Nothing AndAlso clsBrief.BriefOrder IsNot Nothing AndAlso clsBrief.BriefOrder.Count > 0 Then
            mCmbStartSendProcess.Enabled = True
        Else
            mCmbStartSendProcess.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Turns each chosen PDF into a new Briefversand item carrying only FullFile, then hands these
    ''' to FillDokumente together with the current order.
    ''' </summary>
    Private Sub mCmbOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbOpenFile.Click
        With mOpenFileDialog
            .Multiselect = True
            .Title = "PDF-Dateien auswählen, die per Post gesendet werden."
            .Filter = "Adobe PDF-Dateien (*.pdf) |*.pdf"
            .FileName = String.Empty

            If .ShowDialog = DialogResult.OK Then
                Dim aFiles() As String = mOpenFileDialog.FileNames

                Dim aList As New List(Of Briefversand)

                For Each aFile As String In aFiles
                    Dim aFirstItem As New Briefversand
                    With aFirstItem
                        .FullFile = aFile
                    End With
                    aList.Add(aFirstItem)
                Next

                ' aList holds only the new files. FillDokumente appends them to the existing
                ' entries, and the result replaces BriefOrder.
                clsBrief.BriefOrder = clsBrief.FillDokumente(aList, clsBrief.BriefOrder)

                SetAndFillDataGridHeadline()
                ActivateButton()

                mFileCounter += 1
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the first selected row's file with the program the shell associates with it, reading
    ''' the path from hidden column 0. It does nothing for an empty list, no selection or a missing
    ''' file.
    ''' </summary>
    Private Sub mListFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mListFiles.DoubleClick
        If Me.mListFiles.Items.Count <= 0 Then
            Exit Sub
        End If

        Dim I As Integer = -1
        If Me.mListFiles.SelectedIndices.Count > 0 Then
            I = Me.mListFiles.SelectedIndices(0)
        End If

        If I < 0 Then Exit Sub

        Dim strDateiName As String = Me.mListFiles.Items(I).Text

        If System.IO.File.Exists(strDateiName) Then
            Process.Start(strDateiName)
        End If
    End Sub

    ''' <summary>
    ''' Accepts only file drops and shows them as a copy.
    ''' </summary>
    Private Sub mListFiles_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles mListFiles.DragOver
        If e.Data.GetDataPresent("FileDrop") Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Builds Briefversand items for the dropped paths in the same way as the file dialog, then
    ''' rebuilds the list and re-evaluates the send button.
    ''' </summary>
    Private Sub mListFiles_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles mListFiles.DragDrop
        If e.Data.GetDataPresent("FileDrop") Then
            Dim aFiles As String() = CType(e.Data.GetData("FileDrop"  _
                        , True), String())

            Dim aList As New List(Of Briefversand)


            For Each aFile As String In aFiles
                Dim aFirstItem As New Briefversand

                With aFirstItem
                    .FullFile = aFile
                End With
                aList.Add(aFirstItem)
            Next

            clsBrief.FillDokumente(aList, _
                                   clsBrief.BriefOrder)
            SetAndFillDataGridHeadline()
            ActivateButton()

            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub mBtnEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnEntfernen.Click
        DeleteItems()
    End Sub

    ''' <summary>
    ''' Runs the send steps in a fixed order. First the parameter dialog must set ProcessStart and
    ''' leave AllParameterExists true. Then a fresh FirstLogin must confirm an active customer.
    ''' Finally, orders of more than three rows need an extra Yes before JobSendPostRunning starts.
    ''' </summary>
    Private Sub mCmbStartSendProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbStartSendProcess.Click
        If clsBrief.BriefOrder.Count <= 0 Then
            Exit Sub
        End If

        Dim aParam As frmBriefversandParameter = New frmBriefversandParameter _
                                                (pLogin, clsBrief.BriefOrder, clsBrief)
        ' Reset before the dialog so that a value left over from an earlier run cannot start
        ' sending; the check after the dialog sees only what the dialog itself sets.
        clsBrief.ProcessStart = False
        aParam.ShowDialog()

        If clsBrief.ProcessStart = False Then
            Exit Sub
        End If

        If clsBrief.AllParameterExists = False Then
            Exit Sub
        End If

        ' Logs in again with the stored credentials and overwrites IsAktivkunde, so the licence
        ' state is checked at send time rather than taken from when the form opened.
        pLogin.IsAktivkunde = pLogin.FirstLogin(pLogin.Username, pLogin.Password)

        If pLogin.IsAktivkunde = False Then
            MessageBox.Show(String.Format("{0}{1}{2}", My.Resources.Messages.NoLicence_MsgText, _
                                          Environment.NewLine, My.Resources.Messages.VersandNichtMoeglich_MsgText), _
                            My.Resources.Messages.NoLicence_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Example: four rows ask for confirmation, while three go straight to sending; answering
        ' No returns before the budget refresh.
        If mListFiles.Items.Count > 3 Then
            Dim aButtonResult As DialogResult = MessageBox.Show(String.Format(My.Resources.Messages.LangerJob_MsgText, _
                                                                               Environment.NewLine, mListFiles.Items.Count), _
                                                                My.Resources.Messages.LangerJob_MsgTitle, _
                                                                MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            Select Case aButtonResult
                Case Windows.Forms.DialogResult.Yes
                    SetFormSendProcessAvailable(False)
                    JobSendPostRunning()

                Case Windows.Forms.DialogResult.No
                    Exit Sub
            End Select
        Else
            SetFormSendProcessAvailable(False)
            JobSendPostRunning()
        End If

        ' Reloads the budget after the run so the label shows the value the service reports now.
        SetCurrentBudget()
    End Sub

    ''' <summary>
    ''' Uploads each existing file of BriefOrder to the mailing web service, one call per file, and
    ''' writes the result into the matching list row and order item. The inner Try turns any
    ''' exception into an error message and ends the loop at that file. The outer Finally resets the
    ''' progress bar on success and failure alike.
    ''' </summary>
    Private Sub JobSendPostRunning()
        mJobPostIsRunning = True
        mProgressBar.Value = 0
        ' Starts empty and then carries the Folder value returned for one file into the SendFile
        ' call for the next, so each upload after the first passes along the folder the previous
        ' response named.
        Dim aTempPdfPath As String = String.Empty
        Dim aMessageForPdf As String = String.Empty
        Dim aCounter As Integer = 0
        Dim aOrderCosts As Double = 0
        Dim aFalseCounter As Integer = 0
        Dim aSuccessCounter As Integer = 0

        Try
            Try
                ' One service instance serves the whole run; its URL comes from clsf for the
                ' Briefversand entry.
                Dim aWebService As New WebServiceBriefversand.WebServiceBriefversand
                aWebService.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Briefversand)

                For Each item As Briefversand In clsBrief.BriefOrder
                    Dim aPdf As String = item.FullFile
                    ' Files that no longer exist are skipped. They get no status and are not
                    ' counted in the summary, but aCounter advances for them too, so list row
                    ' aCounter - 1 always matches this item, since rows follow BriefOrder order.
                    aCounter += 1
                    If System.IO.File.Exists(aPdf) = True Then
                        ' The byte array is sized to the file length and filled with one Read
                        ' call; SendFile then receives it together with the file name and the
                        ' item's print options.
                        Dim file As System.IO.FileStream = New System.IO.FileStream(aPdf _
                                                                                    , System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
                        Dim fileSize As Long = file.Length
                        Dim fileData(0 To fileSize - 1) As Byte
                        file.Read(fileData, 0, Convert.ToInt32(file.Length))
                        file.Close()

                        ' Percentage of the order processed so far, rounded to a whole number.
                        ' Example: the second of three items gives 2 / 3 * 100 = 66.67, shown as
                        ' 67.
                        mProgressBar.Value = IIf(aCounter > 0, Math.Round((aCounter / clsBrief.BriefOrder.Count) _
                                                                          * 100, 0), 0)

                        ' Stays -1 if the response has no child nodes, and the Select below treats
                        ' that as a failure.
                        Dim aTransferSuccessfully As Integer = -1
                        Dim aSingleCosts As Double = 0

                        Dim aReturnNodes As Xml.XmlElement = aWebService.SendFile( _
                        pLogin.Username, pLogin.Password, aTempPdfPath, fileData _
                        , My.Computer.FileSystem.GetFileInfo(aPdf).Name _
                        , item.Papier, item.Kuvert, item.Druckart, item.Region _
                        , item.Druckmodus, item.Test _
                        )

                        ' Only the first child node is read, because of the Exit For; its
                        ' attributes supply the success flag, cost, folder and message.
                        For Each rItem As Xml.XmlNode In aReturnNodes.ChildNodes
                            aTransferSuccessfully = CInt(rItem _
                                                         .Attributes.GetNamedItem("TransferSuccessfully") _
                                                         .InnerText)
                            aSingleCosts = CDbl(rItem.Attributes.GetNamedItem("Verkaufskosten") _
                                                .InnerText)
                            aTempPdfPath = rItem.Attributes.GetNamedItem("Folder") _
                                           .InnerText
                            aMessageForPdf = rItem.Attributes.GetNamedItem("Message") _
                                           .InnerText
                            Exit For
                        Next

                        ' Only 1 counts as success, and every other value, including the initial
                        ' -1, marks the row red. Both branches write the cost to column 5 and to
                        ' the item, so failed sends still add to the total.
                        Select Case aTransferSuccessfully
                            Case 1 'Sendung Erfolgreich
                                mListFiles.Items(aCounter - 1).ForeColor = Color.DarkGreen
                                With mListFiles.Items(aCounter - 1)
                                    .SubItems(5).Text = String.Format(My.Resources.Forms.Text_Euroformat, aSingleCosts * 0.01)
                                End With
                                item.Sendekosten = aSingleCosts

                                aSuccessCounter += 1
                                ' Printing runs on a separate thread so the upload loop goes on;
                                ' the path reaches that thread through mPrintFile.
                                If clsBrief.Printout Then
                                    mPrintFile = aPdf
                                    Dim aPrintThread As New Threading.Thread(AddressOf PrintoutOnLocalPrinter)
                                    aPrintThread.Start()
                                End If
                            Case Else 'Fehler beim senden
                                mListFiles.Items(aCounter - 1).ForeColor = Color.DarkRed
                                With mListFiles.Items(aCounter - 1)
                                    .SubItems(5).Text = String.Format(My.Resources.Forms.Text_Euroformat, aSingleCosts * 0.01)
                                End With
                                item.Sendekosten = aSingleCosts

                                aFalseCounter += 1
                        End Select

                        ' Column 6 and item.Message get the service message in both cases, so the
                        ' export shows the status of each sent file.
                        With mListFiles.Items(aCounter - 1)
                            .SubItems(6).Text = aMessageForPdf
                        End With
                        item.Message = aMessageForPdf

                        ' Costs are summed unscaled and multiplied by 0.01 only for the total
                        ' label.
                        aOrderCosts += aSingleCosts
                    End If
                Next
                ' Restores the cursor before the summary message box appears.
                SetFormSendProcessAvailable(True)

                Dim aFeedback As String = String.Empty
                ' The headline counts sent files, successes plus failures; skipped missing files
                ' are left out. Example: 3 successes and 1 failure give the several-documents text
                ' with 4, then one line for 3 transmitted and one for 1 not transmitted.
                Select Case aSuccessCounter + aFalseCounter
                    Case 0
                        aFeedback += My.Resources.Messages.Briefversand_KeinDokumentVersendet_MsgText
                    Case 1
                        aFeedback += My.Resources.Messages.Briefversand_EinDokumentVersendet_MsgText
                    Case Is > 1
                        aFeedback += String.Format(My.Resources.Messages.Briefversand_MehrereDokumenteVersendet_MsgText, aSuccessCounter + aFalseCounter)
                End Select

                Dim aFeedbackSuccess As String = String.Empty
                Select Case aSuccessCounter
                    Case 0
                    Case 1
                        aFeedbackSuccess += My.Resources.Messages.Briefversand_EinDokumentDavonUebermittelt
                    Case Is > 1
                        aFeedbackSuccess += String.Format(My.Resources.Messages.Briefversand_MehrereDokumenteDavonUebermittelt, aSuccessCounter)
                End Select

                Dim aFeedbackFalse As String = String.Empty
                Select Case aFalseCounter
                    Case 0
                    Case 1

                        aFeedbackFalse += My.Resources.Messages.Briefversand_EinDokumentDavonNichtUebermittelt
                    Case Is > 1

                        aFeedbackFalse += String.Format(My.Resources.Messages.Briefversand_MehrereDokumentDavonNichtUebermittelt, aFalseCounter)
                End Select

                ' The success and failure lines are appended only when their counter is above
                ' zero, each on its own line.
                MessageBox.Show(aFeedback & IIf(aSuccessCounter > 0, Environment.NewLine & aFeedbackSuccess, String.Empty) _
                                & IIf(aFalseCounter > 0, Environment.NewLine & aFeedbackFalse, String.Empty), _
                                My.Resources.Messages.Uebermittlungsstatus_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Total for the run. Example: summed costs of 1234 appear as "12.34" in the order
                ' value text.
                mlblGesamtVersandkosten.Text = String.Format(My.Resources.Forms.frmPrepareOrder_Auftragswert, Format(aOrderCosts * 0.01, "0.00"))

            Catch ex As Exception
                ' An exception from the service call, the file read or the response attributes
                ' ends the run here; rows already processed keep their colours and costs.
                SetFormSendProcessAvailable(True)
                MessageBox.Show(My.Resources.Messages.ErrorBeimSenden_MsgText, My.Resources.Messages.ErrorBeimSenden_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

        Finally
            ' Runs on success and failure alike, leaving the bar at 0 for the next run.
            mProgressBar.Value = 0
            mProgressBar.Update()
        End Try

        ' Cleared only after the Finally, so doClose blocks closing for the whole run, including
        ' while the summary message is shown.
        mJobPostIsRunning = False
    End Sub

    ''' <summary>
    ''' Runs on the print thread and prints the path last stored in mPrintFile.
    ''' </summary>
    Private Sub PrintoutOnLocalPrinter()
        Dim aPrint As New ClientTerminal.Print.PrintProcessClass
        aPrint.PrintFile(mPrintFile)
    End Sub

    Private Sub SetMarkiereFile(ByVal aFileCounter As Integer)
        Dim aFileListCounter As Integer = 0
        Dim aBackColor As Color = Color.Black
        Dim aForeColor As Color = Color.White

        For Each aFileItem As ListViewItem In mListFiles.Items
            Select Case Convert.ToBoolean(aFileCounter = aFileListCounter)
                Case False
                    aBackColor = Color.Black
                    aForeColor = Color.White
                Case True
                    aBackColor = Color.Beige
                    aForeColor = Color.DarkBlue
            End Select

            aFileListCounter += 1
        Next

        mListFiles.Items(aFileCounter).BackColor = aForeColor
        mListFiles.Items(aFileCounter).ForeColor = aBackColor
        mListFiles.Update()
    End Sub

    ''' <summary>
    ''' False shows the wait cursor for the run and True restores the default one; the list stays
    ''' enabled in both cases.
    ''' </summary>
    Private Function SetFormSendProcessAvailable(ByVal IsActivate As Boolean) As Boolean
        Select Case IsActivate
            Case False
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                mListFiles.Enabled = True
            Case True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                mListFiles.Enabled = True
        End Select
    End Function

    Private Sub mCmbAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbAbbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True to cancel closing. A running send always cancels with a notice. Otherwise an
    ''' active customer with rows in the list is asked, and a Yes answer lets the form close; in
    ''' every other case the form closes.
    ''' </summary>
    Private Function doClose() As Boolean
        If mJobPostIsRunning = True Then
            MessageBox.Show(String.Format("{1}{0}{2}", _
                                          Environment.NewLine, _
                                          My.Resources.Messages.SendeVorgang_MsgText, My.Resources.Messages.BitteWartenBisJobEnde_MsgText), _
                            My.Resources.Messages.JobIsRunning_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        End If

        If pLogin.IsAktivkunde AndAlso mListFiles.Items.Count > 0 Then
            Dim aButtonResult As DialogResult = MessageBox.Show(String.Format(My.Resources.Messages.SendenNichtStarten_MsgText, Environment.NewLine, clsBrief.BriefOrder.Count), _
                                                                My.Resources.Messages.Feedback_MsgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Return Not aButtonResult.Equals(DialogResult.Yes)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Rebuilds rows and columns on every size change, then sizes the columns to the new width;
    ''' SetAndFillDataGridHeadline has already called ListViewResize once.
    ''' </summary>
    Private Sub frmPrepareOrder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        SetAndFillDataGridHeadline()
        ListViewResize()
    End Sub

    ''' <summary>
    ''' Gives frmBriefversandSerial a new SerienbriefListe and, after the dialog closes, reads the
    ''' letters placed into it.
    ''' </summary>
    Private Sub mCmbSerialPrintPreparer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbSerialPrintPreparer.Click
        Dim aSerienListe As New AppService.Forms.Briefversand.Transporter.SerienbriefListe
        Dim aFrmSerialPrint As frmBriefversandSerial = New frmBriefversandSerial(pLogin, aSerienListe)
        aFrmSerialPrint.ShowDialog()

        If aSerienListe IsNot Nothing AndAlso aSerienListe.AllSerienbriefe IsNot Nothing AndAlso aSerienListe.AllSerienbriefe.Count > 0 Then
            ' Serial letters are appended to the current order. A dialog that returns no letters
            ' leaves the order unchanged.
            clsBrief.BriefOrder = clsBrief.FillDokumente(aSerienListe.AllSerienbriefe, clsBrief.BriefOrder)
            SetAndFillDataGridHeadline()
            ActivateButton()
        End If
    End Sub

    Private Sub mBtnExportieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnExportieren.Click
        Dim RowFormat As String = "{0};{1};{2};{3};{4};{5};{6}"

        ' Builds the header by joining the resource captions with ";" and splitting them again,
        ' giving one caption string per column in the list's column order.
        Dim aRowHeader() As String = _
            Split(String.Format(RowFormat, _
                               My.Resources.Forms.frmPrepare_AbsoluterPfad, _
                               My.Resources.Forms.frmPrepare_Pdf, _
                               My.Resources.Forms.frmPrepare_PdfPages, _
                               My.Resources.Forms.frmPrepare_PdfCreated, _
                               My.Resources.Forms.frmPrepare_PdfSize, _
                               My.Resources.Forms.frmPrepare_Sendekosten, _
                               My.Resources.Forms.frmPrepare_SendeStatus), ";")

        Dim aSourceListRows As New List(Of String)
        For i As Integer = 0 To aRowHeader.Length - 1
            aSourceListRows.Add(aRowHeader(i))
        Next

        ' Each entry has the form "column;format" and pairs column numbers 5 and 6 with the KB and
        ' euro format resources for frmExport.
        Dim aTypeList As New List(Of String)
        Dim ArrayFormat As String = "{0};{1}"
        aTypeList.Add(String.Format(ArrayFormat, _
                                    5, _
                                    My.Resources.Forms.Text_Format_KB))

        aTypeList.Add(String.Format(ArrayFormat, _
                                    6, _
                                    My.Resources.Forms.Text_Format_Euro))

        '.........exportas datentabelle vorbereiten
        Dim aDataTable As DataTable = clsBrief.ExportDatatable


        ' Copies each order item into one row in order. Costs are scaled by 0.01 and rounded to
        ' two places, so 1234 becomes 12.34; the other fields are copied as they are.
        For Each item As Briefversand In clsBrief.BriefOrder
            Dim aSendekosten As Double = Math.Round(item.Sendekosten * 0.01, 2)
            Dim aNewRow As DataRow = aDataTable.NewRow
            aNewRow.Item("fullfile") = item.FullFile
            aNewRow.Item("Pdf") = item.Pdf
            aNewRow.Item("PdfpageCounter") = item.PdfPageCounter
            aNewRow.Item("PdfCreated") = item.PdfCreated
            aNewRow.Item("PdfSize") = item.PdfSize
            aNewRow.Item("Sendekosten") = aSendekosten
            aNewRow.Item("Message") = item.Message
            aDataTable.Rows.Add(aNewRow)
        Next

        Dim frmExcelExport As New frmExport(pLogin, aDataTable, aSourceListRows, aTypeList, Exporttyp.Excel)
        frmExcelExport.ShowDialog()
    End Sub

    ''' <summary>
    ''' Index 0 shows large icons and index 1 shows details; other indices leave the view unchanged,
    ''' and the columns are resized in every case.
    ''' </summary>
    Private Sub mCbListViewStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mCbListViewStyle.SelectedIndexChanged
        Dim aListViewStyle As ComboBox = DirectCast(sender, ComboBox)

        Select Case aListViewStyle.SelectedIndex
            Case 0
                mListFiles.View = View.LargeIcon
            Case 1
                mListFiles.View = View.Details
        End Select

        ListViewResize()
    End Sub

    ''' <summary>
    ''' Constructing Helper with HelpPage.Briefsenden is the whole action here; the instance is not
    ''' kept.
    ''' </summary>
    Private Sub StartHelper()
        Dim aHelp As New Standard.Helper(HelpPage.Briefsenden)
    End Sub

    ''' <summary>
    ''' F1 does the same as the help button, and Delete does the same as the remove button.
    ''' </summary>
    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                StartHelper()
            Case Keys.Delete
                DeleteItems()
        End Select
    End Sub

    ''' <summary>
    ''' Replaces the whole order with the one loaded from the chosen file, whereas the file dialog,
    ''' drop and serial-letter paths add to it.
    ''' </summary>
    Private Sub OpenBriefAuftragSerial()
        Dim aExtension As String = clsf.GetFileExtension(Kostenstelle.BriefOnlineSenden)

        With mOpenFileDialog
            Dim aFullFile As String = String.Empty

            .Title = My.Resources.Forms.text_OpenFiledialog
            ' The filter label is fixed and the pattern uses the extension from GetFileExtension.
            ' Example: an extension ".x" gives "Postx-Dateien (*.x) |*.x".
            .Filter = String.Format("{0}-Dateien (*{1}) |*{2}", "Postx", _
                                    aExtension, aExtension)
            .FileName = String.Empty

            If .ShowDialog = DialogResult.OK Then
                aFullFile = .FileName
                clsBrief.BriefOrder = clsBriefversand.Load(aFullFile)

                SetAndFillDataGridHeadline()
                ActivateButton()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Refuses an empty order with a notice; otherwise it proposes a timestamped file name and
    ''' saves the order through clsBrief.Save.
    ''' </summary>
    Private Sub SaveBriefAuftragSerial()
        If clsBrief.BriefOrder Is Nothing OrElse clsBrief.BriefOrder.Count <= 0 Then
            MessageBox.Show(String.Format("{1}{0}{2}", _
                                          Environment.NewLine, _
                                           My.Resources.Messages.BriefAuftragVervollstaendigen_MsgText, _
                                           My.Resources.Messages.JobErneutStarten_MsgText), _
                            My.Resources.Messages.BriefAuftragVervollstaendigen_MsgTitle, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim aAktuX As Date = Now
        Dim aExtension As String = clsf.GetFileExtension(Kostenstelle.BriefOnlineSenden)
        ' Each part below 10 gets a leading zero, so month 3 gives "03" and minute 5 gives "05".
        ' The name reads Post-year-month-day, a space, then hour, minute and second run together,
        ' then the extension.
        Dim aFileNameFirst As String = String.Format("Post-{0}-{1}-{2} {3}{4}{5}{6}", _
                                 aAktuX.Year, _
                                 IIf(aAktuX.Month < 10, String.Format("0{0}", aAktuX.Month), aAktuX.Month), _
                                 IIf(aAktuX.Day < 10, String.Format("0{0}", aAktuX.Day), aAktuX.Day), _
                                 IIf(aAktuX.Hour < 10, String.Format("0{0}", aAktuX.Hour), aAktuX.Hour), _
                                  IIf(aAktuX.Minute < 10, String.Format("0{0}", aAktuX.Minute), aAktuX.Minute), _
                                  IIf(aAktuX.Second < 10, String.Format("0{0}", aAktuX.Second), aAktuX.Second), _
                                  aExtension)

        Dim aFullFile As String = String.Empty
        With mSaveFileDialog
            .Title = My.Resources.Forms.frmSms_SpeichernUnter
            .Filter = String.Format("{0}-Dateien (*{1}) |*{2}", "Postx", _
                                    aExtension, aExtension)
            .FileName = aFileNameFirst
        End With
        If mSaveFileDialog.ShowDialog = DialogResult.OK Then
            aFullFile = mSaveFileDialog.FileName
            clsBrief.Save(aFullFile)
            MessageBox.Show("Brief-Auftrag erfolgreich gespeichert.", "Erfolgreich gespeichert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Loads the budget for the login and shows it scaled by 0.01 with two decimals. Example: 2550
    ''' is shown as 25.50.
    ''' </summary>
    Private Sub SetCurrentBudget()
        mCurrentBudget = clsBrief.GetCurrentBudget(pLogin)
        mLblGuthaben.Text = String.Format("{1}:{0}{2}", Environment.NewLine, My.Resources.Forms.Text_AktuellesGuthaben, _
                                          String.Format(My.Resources.Forms.Text_Euroformat, Math.Round(mCurrentBudget * 0.01, 2).ToString("N2")))
    End Sub

End Class
