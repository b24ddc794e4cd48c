' Composes an SMS job for a list of mobile numbers and sends it through a web service. The
' recipients live in clsSms.SmsOrder as Sms entries. Adding, editing, deleting and opening a file
' each change or replace that list, then rebuild the list view from it and re-check the Send
' button. Loading the form labels the controls and fetches the sender list, SMS types and current
' balance from the service. Sending passes all numbers at once, writes each returned per-recipient
' result back onto the matching entry, then refreshes the list and the balance.
Imports ClientTerminal.AppService.JobService.Sms
Imports ClientTerminal.AppService.Data
Imports System.Xml

''' <summary>
''' List view rows are built in SmsOrder order, so a row's index is also the position of its entry
''' in SmsOrder; DeleteItems relies on this.
''' </summary>
Public Class frmSms
    ''' <summary>
    ''' Shared helper used for button images, control types, the web service URL and the application
    ''' version.
    ''' </summary>
    Private clsf As New Standard.Funktionen
    ''' <summary>
    ''' Supplies the username and password for SendSms, IsAktivkunde for the Send check, and
    ''' Username for the XML export.
    ''' </summary>
    Private pLogin As Schnittstelle.WebService.AppService.Login.clsLogin
    Private clsSms As New AppService.JobService.Sms.clsSMS(pLogin)
    ''' <summary>
    ''' Character limit used for both the textbox MaxLength and the remaining-characters counter.
    ''' </summary>
    Private mMaxZeichenProSms As Integer = 160
    ''' <summary>
    ''' CreateXml writes one nummer element per row of this table, taken from the row's first
    ''' column.
    ''' </summary>
    Private mRecipient As New DataTable ' Speicherung der Empfänger
    ''' <summary>
    ''' Balance as returned by GetCurrentBudget; it is shown multiplied by 0.01 and compared with
    ''' MinBudget before Send is enabled.
    ''' </summary>
    Private mCurrentBudget As Double = 0

#Region "Instanz - Handling"
    Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin)
        pLogin = clsL
        ' Field initializers run before this body, so the services get the caller's login here.
        clsSms = New AppService.JobService.Sms.clsSMS(pLogin)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The service calls for senders, SMS types and balance run from here through PrepareGui, when
    ''' the form is first shown rather than when it is constructed.
    ''' </summary>
    Private Sub frmSms_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'The Load-Method!
        Call PrepareGui()
    End Sub

    ''' <summary>
    ''' F1 opens help; Delete takes the same path as the remove button, including the confirmation
    ''' prompt.
    ''' </summary>
    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Call StartHelper()
            Case Keys.Delete
                Call DeleteItems()
                ' Runs even when nothing was deleted, because DeleteItems returns True in every
                ' case.
                Call ActivateButton()
        End Select
    End Sub

    ''' <summary>
    ''' Only constructs the helper for the SMS help page and does not keep the instance, so whatever
    ''' it shows depends on the Helper constructor.
    ''' </summary>
    Private Sub StartHelper()
        Dim tHelper As New Standard.Helper(Common.Enumeration.HelpPage.Smssenden)
    End Sub


#End Region

#Region "PrepareGUI"

    ''' <summary>
    ''' ActivateButton runs in here while mCurrentBudget is still 0 and before the sender list is
    ''' loaded. SetCurrentBudget does not call it again, so the Send button is next re-evaluated on
    ''' a text change, add, edit, remove, open or send.
    ''' </summary>
    Private Sub PrepareGui()
        Me.Icon = My.Resources.Images.PrinorioIcon
        Me.Text = My.Resources.Forms.frmSms_Title
        '
        mBtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
        mBtnSenden.Text = My.Resources.Forms.Text_Senden
        '
        mLblAbsender.Text = My.Resources.Forms.Text_Absender
        mLblSheduler.Text = My.Resources.Forms.frmSms_Sendetermin
        mLblSmsTyp.Text = My.Resources.Forms.frmSms_Smstyp
        '
        mLblMessage.Text = My.Resources.Forms.frmSms_IhreNachricht
        ' MaxLength limits only what the user types; text assigned in code, for example when a job
        ' file is opened, is not cut, so the counter can go below zero.
        mTxtMessagebox.MaxLength = mMaxZeichenProSms
        ' With the box still empty, the counter starts at the full 160.
        Call CalculateMessage()
        '
        mBtnHinzufuegen.Text = My.Resources.Forms.Text_Add
        mBtnBearbeiten.Text = My.Resources.Forms.Text_Aktualisieren
        mBtnEntfernen.Text = My.Resources.Forms.Text_Entfernen
        mBtnOeffnen.Text = My.Resources.Forms.Text_Open
        mBtnSave.Text = My.Resources.Forms.Text_Save
        '
        Call clsf.SetButtonImage(mBtnSchliessen, Common.Enumeration.ButtonImages.Leave)
        Call clsf.SetButtonImage(mBtnSenden, Common.Enumeration.ButtonImages.Send)
        Call clsf.SetButtonImage(mBtnHinzufuegen, Common.Enumeration.ButtonImages.Add)
        Call clsf.SetButtonImage(mBtnBearbeiten, Common.Enumeration.ButtonImages.Refresh)
        Call clsf.SetButtonImage(mBtnEntfernen, Common.Enumeration.ButtonImages.Delete)
        Call clsf.SetButtonImage(mBtnOeffnen, Common.Enumeration.ButtonImages.Open)
        Call clsf.SetButtonImage(mBtnSave, Common.Enumeration.ButtonImages.Save)
        '
        Call clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mCbAbsender, Nothing)
        Call clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mTxtMessagebox, Nothing)
        Call clsf.SetControltyp(Common.Enumeration.Controltyp.Pflicht, mLvRecipients, Nothing)
        '
        mDtpShedulerDate.Enabled = False
        ' The pickers stay disabled, but their Text is still copied into every entry's schedule
        ' date and time and is parsed before saving or sending.
        mDtpShedulerTime.Enabled = False
        '
        Call ActivateButton()
        '
        Call SetAndFillDataGridHeadline()

        'Vorhandene BasisInfos aus dem WebService holen
        Call SetStandards()
        'Guthaben abrufen 
        Call SetCurrentBudget()
    End Sub


#End Region

#Region "ObjectsEvents"
    'Absenderinfo+Sendeinfos
    'Messagebox+Anzahlrestlicher Zeichen

    Private Sub mTxtMessagebox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mTxtMessagebox.TextChanged
        'Restliche Zeichen ausrechnen und anzeigen
        Call CalculateMessage()
        'Check Sendebutton
        Call ActivateButton()
    End Sub
    'Empfängerliste
    'recipients list
    Private Sub mBtnEntfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnEntfernen.Click
        ' Removing the last entry must disable Send, so ActivateButton follows.
        Call DeleteItems()
        'Check Sendebutton
        Call ActivateButton()
    End Sub

    Private Sub mBtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSave.Click
        ' Validates the job first, then writes it to a .ctmSms file.
        Call SaveSmsAuftragSerial()
    End Sub
    Private Sub mBtnOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnOeffnen.Click
        Call OpenSmsAuftragSerial()
    End Sub

    Private Sub mBtnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSchliessen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An empty HandyEmpfaenger goes into the dialog, which fills Recipients; if the dialog closes
    ''' without numbers, the order list is left unchanged.
    ''' </summary>
    Private Sub mBtnHinzufuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnHinzufuegen.Click
        Dim hEmpfaenger As New ClientTerminal.AppService.Forms.SmsVersand.Transporter.HandyEmpfaenger
        Dim fHandynummer As New frmSmsVersandHandyNummer(Me.pLogin, hEmpfaenger)
        fHandynummer.ShowDialog()

        'check if smstransporter is set 
        If hEmpfaenger IsNot Nothing AndAlso hEmpfaenger.Recipients IsNot Nothing AndAlso hEmpfaenger.Recipients.Length > 0 Then
            ' The list is rebuilt rather than appended to. Every existing entry gets the form's
            ' current sender, type, schedule and text, so all entries always share one set of job
            ' settings.
            Dim neueSmsOrder As List(Of ClientTerminal.AppService.Data.Sms) = New List(Of ClientTerminal.AppService.Data.Sms)()
            For Each eintrag As ClientTerminal.AppService.Data.Sms In Me.clsSms.SmsOrder
                With eintrag
                    .Absender = mCbAbsender.SelectedValue
                    .Typ = mCbSmstyp.SelectedValue
                    .SheduleDate = mDtpShedulerDate.Text
                    .SheduleTime = mDtpShedulerTime.Text
                    .Messagebody = mTxtMessagebox.Text
                End With
                neueSmsOrder.Add(eintrag)
            Next

            ' Cost "0" and success "-1" mark the entry as not yet sent; -1 keeps the default text
            ' colour in the list.
            Dim neuerEintrag As New ClientTerminal.AppService.Data.Sms()
            With neuerEintrag
                .Absender = mCbAbsender.SelectedValue
                .Typ = mCbSmstyp.SelectedValue
                .SheduleDate = mDtpShedulerDate.Text
                .SheduleTime = mDtpShedulerTime.Text
                .Messagebody = mTxtMessagebox.Text
                ' The full Recipients string becomes both the key and the tooltip text; EditItem
                ' and the send result matching compare against this key.
                .RecListnummer = hEmpfaenger.Recipients
                .RecListnummerinfo = hEmpfaenger.Recipients
                .RecListSendekosten = "0"
                .RecListSuccessfully = "-1"
                .RecListMessage = String.Empty
            End With
            neueSmsOrder.Add(neuerEintrag)

            ' Replaces the service object's list, so the next rebuild, save or send sees the new
            ' entry.
            Me.clsSms.SmsOrder = neueSmsOrder

            Call SetAndFillDataGridHeadline()
            'Check Sendebutton
            Call ActivateButton()
        End If
    End Sub

    Private Sub mBtnBearbeiten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnBearbeiten.Click
        ' The edit button and a double-click both edit the single selected recipient.
        Call EditItem()
    End Sub

    Private Sub mLvRecipients_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mLvRecipients.DoubleClick
        Call EditItem()
    End Sub
#End Region

#Region "SMS-Methods"

    ''' <summary>
    ''' Remaining characters are the limit minus the current length; 25 typed characters show 160 -
    ''' 25 = 135.
    ''' </summary>
    Private Sub CalculateMessage()
        'Anzahl der Zeichen berechnen
        mLblAnzahlZeichen.Text = String.Format(My.Resources.Forms.Text_AnzahlZeichen, mMaxZeichenProSms - mTxtMessagebox.Text.Length)
    End Sub

    ''' <summary>
    ''' Both lists come from the service for this login. Sender value and display are the same
    ''' column, and the type value is later converted to Int32 by SendSms, so it must be numeric.
    ''' </summary>
    Private Sub SetStandards()
        Dim Absenderliste As DataTable = Me.clsSms.GetAbsender(pLogin)
        With mCbAbsender
            .DataSource = Absenderliste
            .ValueMember = "nummer"
            .DisplayMember = "nummer"
        End With

        Dim SmsTypeliste As DataTable = Me.clsSms.GetSmsTyp(pLogin)
        With mCbSmstyp
            .DataSource = SmsTypeliste
            .ValueMember = "value"     ' 1 - 2
            .DisplayMember = "text"  ' normale SMS - kleine OfficeSMS
        End With

    End Sub

    ''' <summary>
    ''' Clears and rebuilds the whole list view from SmsOrder, then updates the recipient count
    ''' label below it.
    ''' </summary>
    Private Sub SetAndFillDataGridHeadline()
        Dim zeilenWerte() As String
        With mLvRecipients
            .Clear()
            .Items.Clear()
            .Columns.Clear()
            ' This column is hidden by ListViewResize. Its cell is the item's Text, which EditItem
            ' reads as the entry key.
            .Columns.Add("nummer")
            .Columns.Add(My.Resources.Forms.Text_Handynummer)
            .Columns.Add(My.Resources.Forms.frmSms_Sendekosten)
            .Columns.Add(My.Resources.Forms.frmSms_Sendestatus)
            ' From here We Fill the Form
            Call ListViewResize()

            ' Without entries only the headings are drawn, but the count label below still reads
            ' SmsOrder.Count.
            If Me.clsSms.SmsOrder IsNot Nothing AndAlso Me.clsSms.SmsOrder.Count > 0 Then
                For Each Sm As ClientTerminal.AppService.Data.Sms In Me.clsSms.SmsOrder
                    ' Cells are number (hidden key), number, cost rounded to two places plus "
                    ' EUR", and status message. A stored cost of 0.09 shows as "0.09 EUR". The
                    ' trailing ';' adds an empty fifth element, and a ';' inside a value would
                    ' shift the cells.
                    zeilenWerte = Split(Sm.RecListnummer & ";" & Sm.RecListnummer & ";" & Math.Round(Convert.ToDouble(Sm.RecListSendekosten), 2) & " EUR;" & Sm.RecListMessage & ";", ";")
                    Dim lvi As New Windows.Forms.ListViewItem(zeilenWerte)

                    ' The hover text shows the recipient info string of the entry.
                    lvi.ToolTipText = String.Format("SMS an: {0}", Sm.RecListnummerinfo)

                    ' -1 means not sent and keeps the default colour. 1 turns the row green, and
                    ' any other value of 0 or above turns it red. A non-numeric value makes
                    ' Convert.ToInt32 throw.
                    If Convert.ToInt32(Sm.RecListSuccessfully) > -1 Then
                        Select Case Convert.ToInt32(Sm.RecListSuccessfully) = 1
                            Case True
                                lvi.ForeColor = Drawing.Color.DarkGreen
                            Case False
                                lvi.ForeColor = Drawing.Color.DarkRed
                        End Select
                    End If

                    .Items.Add(lvi)
                Next
            End If
        End With
        '
        'Report darueber informieren, wieviele Empfaenger bereits eingetragen sind!
        Dim _countRecipients As String = String.Empty
        ' Both branches use the same word; only the count differs. 0 gives "noch keine", 3 gives
        ' "3".
        Dim _recipients As String = String.Empty
        Dim _totCount As Integer = Me.clsSms.SmsOrder.Count()
        If _totCount = 0 Then
            _countRecipients = "noch keine"
            _recipients = "Empfänger"
        Else
            _countRecipients = CStr(Me.clsSms.SmsOrder.Count())
            _recipients = "Empfänger"
        End If
        mLblReportInfo.Text = String.Format(My.Resources.Forms.frmSms_EmpfaengerInfo, _countRecipients, _recipients)
    End Sub

    ''' <summary>
    ''' Acts only when exactly one row is selected. It returns True in that case and Nothing (False
    ''' for Boolean) otherwise; callers ignore the result.
    ''' </summary>
    Private Function EditItem() As Boolean
        If mLvRecipients.SelectedItems.Count() = 1 Then

            ' The item Text is the hidden first cell, which holds the entry's RecListnummer.
            Dim ausgewaehlteNummer As String = mLvRecipients.SelectedItems.Item(0).Text
            'Instanz fuer Instanzen klassen anlegen
            Dim hEmpfaenger As New ClientTerminal.AppService.Forms.SmsVersand.Transporter.HandyEmpfaenger(ausgewaehlteNummer)
            'Anzahang Instanzen an Instanz Klasse eines Tempaltes eines Forms senden 
            Dim fHandynummer As New frmSmsVersandHandyNummer(Me.pLogin, hEmpfaenger)
            'Form aufrufen
            fHandynummer.ShowDialog()
            'check if smstransporter is set 
            If hEmpfaenger IsNot Nothing AndAlso hEmpfaenger.Recipients IsNot Nothing AndAlso hEmpfaenger.Recipients.Length > 0 Then
                ' As when adding, every entry receives the current form settings. Each entry whose
                ' number equals the selected key gets the new numbers and its send result is
                ' reset, so duplicate keys all change together.
                Dim neueSmsOrder As List(Of ClientTerminal.AppService.Data.Sms) = New List(Of ClientTerminal.AppService.Data.Sms)()
                For Each eintrag As ClientTerminal.AppService.Data.Sms In Me.clsSms.SmsOrder
                    With eintrag
                        .Absender = mCbAbsender.SelectedValue
                        .Typ = mCbSmstyp.SelectedValue
                        .SheduleDate = mDtpShedulerDate.Text
                        .SheduleTime = mDtpShedulerTime.Text
                        .Messagebody = mTxtMessagebox.Text
                        ' String.Equals compares exactly, including case and surrounding spaces.
                        If eintrag.RecListnummer.Equals(ausgewaehlteNummer) Then
                            .RecListnummer = hEmpfaenger.Recipients
                            .RecListnummerinfo = hEmpfaenger.Recipients
                            .RecListSendekosten = "0"
                            .RecListSuccessfully = "-1"
                            .RecListMessage = String.Empty
                        End If
                    End With
                    neueSmsOrder.Add(eintrag)
                Next
                Me.clsSms.SmsOrder = neueSmsOrder
                Call SetAndFillDataGridHeadline()
                'Check Sendebutton
                Call ActivateButton()
            End If

            Return True
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes after a Yes/No prompt. List view indices are used as SmsOrder positions, shifted by
    ''' the count already removed.
    ''' </summary>
    Private Function DeleteItems() As Boolean
        If mLvRecipients.SelectedItems.Count() > 0 Then
            Dim info As DialogResult = System.Windows.Forms.MessageBox.Show(My.Resources.Messages.Entfernen_MsgText, My.Resources.Messages.Entfernen_MsgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If info.Equals(DialogResult.Yes) Then
                Dim _anzahlEntfernt As Integer = 0
                For Each itm As Windows.Forms.ListViewItem In mLvRecipients.SelectedItems
                    ' The list view is not rebuilt until the loop ends, so Index is the original
                    ' row position. Selected rows 1 and 3 remove position 1, then position 3 - 1 =
                    ' 2, the entry that moved down.
                    Dim _itemIndex As Integer = itm.Index
                    If _itemIndex - _anzahlEntfernt >= 0 AndAlso Me.clsSms.SmsOrder.Count >= _itemIndex - _anzahlEntfernt Then
                        Me.clsSms.SmsOrder.RemoveAt(_itemIndex - _anzahlEntfernt)
                        _anzahlEntfernt += 1
                    End If
                Next
                ' The list is rebuilt only after a confirmed removal; the function returns True
                ' either way.
                Call SetAndFillDataGridHeadline()
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Column 0 is kept at width 0 to hide the key. The others are percentages of the control
    ''' width: at 300 pixels they are 99, 99 and 267. The four columns must already exist.
    ''' </summary>
    Private Sub ListViewResize()
        Dim _width As Integer
        With mLvRecipients
            _width = .Width
            .Columns(0).Width = 0
            .Columns(1).Width = 33 * (_width * 0.01)
            .Columns(2).Width = 33 * (_width * 0.01)
            .Columns(3).Width = 89 * (_width * 0.01)
        End With
    End Sub

    ''' <summary>
    ''' Replaces SmsOrder with the entries loaded from the chosen .ctmSms file, then fills the form
    ''' controls from the first entry.
    ''' </summary>
    Private Sub OpenSmsAuftragSerial()
        With mOpenFileDialog
            Dim Filename As String = String.Empty
            .Title = My.Resources.Forms.text_OpenFiledialog
            .Filter = "AC SMS-Dateien (*.ctmSms) |*.ctmSms"
            .FileName = String.Empty
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Filename = .FileName
                Me.clsSms.SmsOrder = AppService.JobService.Sms.clsSMS.Load(Filename)
                'Alle Ansichten (in verschiedenen Steuerelementen) mit den nun erhaltenen Werten fuellen
                For Each Sm As ClientTerminal.AppService.Data.Sms In Me.clsSms.SmsOrder
                    ' Only the first entry is read, because adding and editing give all entries
                    ' the same sender, type, schedule and text.
                    mCbAbsender.SelectedValue = Sm.Absender
                    mCbSmstyp.SelectedValue = Sm.Typ
                    mDtpShedulerDate.Value = Sm.SheduleDate
                    ' Date and time are parsed together and rebuilt from hour and minute only, so
                    ' seconds are dropped: a stored time of 14:05:30 becomes hour 14, minute 5.
                    Dim _fulldate As DateTime = CDate(String.Format("{0} {1}", Sm.SheduleDate, Sm.SheduleTime))
                    mDtpShedulerTime.Value = CDate(String.Format("{0} {1}:{2}", Sm.SheduleDate, _fulldate.Hour, _fulldate.Minute))

                    mTxtMessagebox.Text = Sm.Messagebody
                    Exit For
                Next
                ' The list and the Send state are refreshed only when a file was chosen.
                Call SetAndFillDataGridHeadline()

                'Check Sendebutton
                Call ActivateButton()
            End If
        End With
    End Sub

    Private Sub OpenSmsAuftragXml()
        With mOpenFileDialog
            Dim Filename As String = String.Empty
            .Title = My.Resources.Forms.text_OpenFiledialog
            .Filter = "SMS.XML-Dateien (*.xml) |*.xml"
            .FileName = String.Empty
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Filename = .FileName
                MessageBox.Show(String.Format("Das Öffnen des SMS-Auftrags{0}""{1}""{0}wird gestartet, ist aber noch nicht integriert.", Environment.NewLine, Filename), "Öffnen des SMS-Auftrags", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Saving requires a sender, a message, at least one recipient, a non-empty SMS type and a date
    ''' plus time that CDate can parse.
    ''' </summary>
    Private Sub SaveSmsAuftragSerial()
        'Check notwendige Daten
        Dim selectedDate As DateTime
        Try
            ' If the combined picker text cannot be parsed, the catch sets Nothing, which for
            ' DateTime is its minimum value, and the check below then fails.
            selectedDate = CDate(String.Format("{0} {1}", mDtpShedulerDate.Text, mDtpShedulerTime.Text))
        Catch ex As Exception
            selectedDate = Nothing
        End Try

        If mCbAbsender.SelectedValue Is Nothing OrElse mTxtMessagebox.Text.Length <= 0 OrElse Me.clsSms.SmsOrder.Count <= 0 OrElse mCbSmstyp.SelectedValue Is Nothing OrElse mCbSmstyp.SelectedValue.ToString().Length <= 0 _
        OrElse selectedDate = Nothing Then
            MessageBox.Show(
                String.Format("{1}{0}{2}", Environment.NewLine, My.Resources.Messages.SmsAuftragVervollstaendigen_MsgText, My.Resources.Messages.JobErneutStarten_MsgText),
                My.Resources.Messages.SmsAuftragVervollstaendigen_MsgTitle,
                MessageBoxButtons.OK,
                MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim _now As DateTime = Now()
        ' Default file name from the current time, with each part below 10 zero-padded: on day 4
        ' of month 3 at 9:05:07 it is "SMS-<year>-03-04 090507.ctmSms".
        Dim Filename As String = String.Format("SMS-{0}-{1}-{2} {3}{4}{5}.ctmSms", _now.Year(), IIf(_now.Month < 10, String.Format("0{0}", _now.Month), _now.Month), IIf(_now.Day < 10, String.Format("0{0}", _now.Day), _now.Day), IIf(_now.Hour < 10, String.Format("0{0}", _now.Hour), _now.Hour), IIf(_now.Minute < 10, String.Format("0{0}", _now.Minute), _now.Minute), IIf(_now.Second < 10, String.Format("0{0}", _now.Second), _now.Second))
        Dim Pfad As String = String.Empty
        With mSaveFileDialog
            .Title = My.Resources.Forms.frmSms_SpeichernUnter
            .Filter = "AC SMS-Dateien (*.ctmSms) |*.ctmSms"
            .FileName = Filename
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'SpeichernUnter-Pfad auslesen
                Pfad = .FileName
                ' OpenSmsAuftragSerial reads such files back through clsSMS.Load.
                Me.clsSms.Save(Pfad)
                ' Shown only when Save returns without throwing.
                MessageBox.Show("SMS-Auftrag erfolgreich gespeichert.", "Erfolgreich gespeichert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same checks as the serial save, but writes the document built by CreateXml to an .xml file.
    ''' </summary>
    Private Sub SaveSmsAuftragXml()
        'Check notwendige Daten
        Dim selectedDate As DateTime
        Try
            selectedDate = CDate(String.Format("{0} {1}", mDtpShedulerDate.Text, mDtpShedulerTime.Text))
        Catch ex As Exception
            selectedDate = Nothing
        End Try
        If mCbAbsender.SelectedValue Is Nothing OrElse mTxtMessagebox.Text.Length <= 0 OrElse Me.clsSms.SmsOrder.Count <= 0 OrElse mCbSmstyp.SelectedValue Is Nothing OrElse mCbSmstyp.SelectedValue.ToString().Length <= 0 _
        OrElse selectedDate = Nothing Then
            MessageBox.Show(
                String.Format("{1}{0}{2}", Environment.NewLine, My.Resources.Messages.SmsAuftragVervollstaendigen_MsgText, My.Resources.Messages.JobErneutStarten_MsgText),
                My.Resources.Messages.SmsAuftragVervollstaendigen_MsgTitle,
                MessageBoxButtons.OK,
                MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim _now As DateTime = Now()
        Dim Filename As String = String.Format("SMS-{0}-{1}-{2} {3}{4}{5}.xml", _now.Year(), IIf(_now.Month < 10, String.Format("0{0}", _now.Month), _now.Month), IIf(_now.Day < 10, String.Format("0{0}", _now.Day), _now.Day), IIf(_now.Hour < 10, String.Format("0{0}", _now.Hour), _now.Hour), IIf(_now.Minute < 10, String.Format("0{0}", _now.Minute), _now.Minute), IIf(_now.Second < 10, String.Format("0{0}", _now.Second), _now.Second))
        Dim Pfad As String = String.Empty
        With mSaveFileDialog
            .Title = My.Resources.Forms.frmSms_SpeichernUnter
            .Filter = "SMS.XML-Dateien (*.xml) |*.xml"
            .FileName = Filename
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'SpeichernUnter-Pfad auslesen
                Pfad = .FileName
                MessageBox.Show("speichere jetzt: " & Pfad)

                'Sichern der Informationen in einer Datei auf der Festplatte 
                Dim hDoc As XmlDocument = CreateXml()
                ' The document is written only after the user confirms a path.
                hDoc.Save(Pfad)
            End If
        End With
    End Sub


#End Region

#Region "SMS-XMLWrite"

    ''' <summary>
    ''' Builds the root Info element with three children. Data (Code="SMS") holds Absender, Message,
    ''' Auftragstyp, Shedule and Recipients. File holds Created, CreatedBy and LastSend. Release
    ''' holds Rel with the application version.
    ''' </summary>
    Private Function CreateXml() As XmlDocument
        'Instanz für Dokument anlegen
        Dim xmlDok As New XmlDocument

        'Dokumentvariablen
        Dim xElem As XmlElement, xElemMessage As XmlElement, xElemInfo As XmlElement, xElemData As XmlElement, xElemRecipients As XmlElement, xElemFile As XmlElement, xElemRelease As XmlElement, xElemRel As XmlElement
        Dim xText As XmlText, xTextMessage As XmlText, xTextInfo As XmlText
        Dim xTextLastSend As XmlText
        Dim xTextRel As XmlText
        Dim xDec As XmlDeclaration
        'Auftragstyp
        Dim xElemAuftragstyp As XmlElement, xTextAuftragstyp As XmlText

        'Erstellen des ersten Knotens im Dokument
        xDec = xmlDok.CreateXmlDeclaration("1.0", "UTF-8", Nothing)


        'Head (weglassen?)
        xElemInfo = xmlDok.CreateElement("Info")
        ' DocumentElement is still Nothing here, so InsertBefore appends the declaration to the
        ' empty document, and the root added next follows it.
        xmlDok.InsertBefore(xDec, xmlDok.DocumentElement)
        xmlDok.AppendChild(xElemInfo)
        'Ende Header


        ' Sichern der Daten als SMS-Auftrag
        'Erstellen der Datenknoten der XML-Datei
        xElemData = xmlDok.CreateElement("Data")
        'Attribut bzgl. Art der Datei
        xElemData.SetAttribute("Code", "SMS")
        'AppendChild: „Ich häng dich als Kind hinten dran“ oder „Du bist mein Kindknoten“
        xmlDok.DocumentElement.AppendChild(xElemData)
        'weitere Knoten (Felder) in der die zu speichernden Daten eingetragen werden
        xElem = xmlDok.CreateElement("Absender")
        xElemMessage = xmlDok.CreateElement("Message")
        xElemAuftragstyp = xmlDok.CreateElement("Auftragstyp")
        ' xElemInfo is reused for Shedule; the root stays reachable through DocumentElement.
        xElemInfo = xmlDok.CreateElement("Shedule")
        'Die zu speichernden Daten selbst werden aus der Arbeitsfläche ausgelesen 
        xText = xmlDok.CreateTextNode(mCbAbsender.SelectedValue)
        xTextMessage = xmlDok.CreateTextNode(mTxtMessagebox.Text)
        xTextAuftragstyp = xmlDok.CreateTextNode(mCbSmstyp.SelectedValue)
        ' Shedule holds the date and time picker texts joined by a single space.
        xTextInfo = xmlDok.CreateTextNode(String.Format("{0} {1}", mDtpShedulerDate.Text, mDtpShedulerTime.Text))
        'AppendChild: „Ich häng dich als Kind hinten dran“ oder „Du bist mein Kindknoten“
        xElemData.AppendChild(xElem)
        xElemData.AppendChild(xElemMessage)
        xElemData.AppendChild(xElemAuftragstyp)
        xElemData.AppendChild(xElemInfo)
        '
        xElem.AppendChild(xText)
        xElemMessage.AppendChild(xTextMessage)
        xElemAuftragstyp.AppendChild(xTextAuftragstyp)
        xElemInfo.AppendChild(xTextInfo)

        'Empfänger hinzufügen
        xElemRecipients = xmlDok.CreateElement("Recipients")
        ' Looks up the root's first child named Data, which is xElemData, and appends Recipients
        ' after Shedule.
        xmlDok.DocumentElement.Item(xElemData.Name).AppendChild(xElemRecipients)
        '
        For Each Su As DataRow In Me.mRecipient.Rows
            ' One nummer element per recipient table row.
            Dim xElemNummer As XmlElement = xmlDok.CreateElement("nummer")
            Dim xTextNummer As XmlText = xmlDok.CreateTextNode(Su.Item(0).ToString)
            xElemRecipients.AppendChild(xElemNummer)
            xElemNummer.AppendChild(xTextNummer)
        Next
        ' Sichern der Daten als Zugabe zum eigentlichen Sichern
        xElemFile = xmlDok.CreateElement("File")
        xmlDok.DocumentElement.AppendChild(xElemFile)

        ' The element and text variables are reused for the File section; the Data nodes are
        ' already attached, so nothing is lost.
        xElem = xmlDok.CreateElement("Created")
        xElemInfo = xmlDok.CreateElement("CreatedBy")
        xElemData = xmlDok.CreateElement("LastSend")
        Dim _now As DateTime = Now()
        ' Creation time as zero-padded day.month.year hour:minute:second.
        Dim checkDate As String = String.Format("{0}.{1}.{2} {3}:{4}:{5}", IIf(_now.Day < 10, String.Format("0{0}", _now.Day), _now.Day), IIf(_now.Month < 10, String.Format("0{0}", _now.Month), _now.Month), _now.Year, IIf(_now.Hour < 10, String.Format("0{0}", _now.Hour), _now.Hour), IIf(_now.Minute < 10, String.Format("0{0}", _now.Minute), _now.Minute), IIf(_now.Second < 10, String.Format("0{0}", _now.Second), _now.Second))
        xText = xmlDok.CreateTextNode(checkDate)
        xTextInfo = xmlDok.CreateTextNode(Me.pLogin.Username)
        ' LastSend is always written as "not" at creation.
        xTextLastSend = xmlDok.CreateTextNode("not")

        xElemFile.AppendChild(xElem)
        xElemFile.AppendChild(xElemInfo)
        xElemFile.AppendChild(xElemData)
        '
        xElem.AppendChild(xText)
        xElemInfo.AppendChild(xTextInfo)
        xElemData.AppendChild(xTextLastSend)

        'Datenbankversion
        xElemRelease = xmlDok.CreateElement("Release")
        xmlDok.DocumentElement.AppendChild(xElemRelease)

        xElemRel = xmlDok.CreateElement("Rel")
        ' Rel carries the running application's version as reported by the helper.
        xTextRel = xmlDok.CreateTextNode(clsf.GetApplicationInfo(Common.Enumeration.ApplicationInfo.Version))

        xElemRelease.AppendChild(xElemRel)

        xElemRel.AppendChild(xTextRel)
        'Ende Versionierung


        Return xmlDok
    End Function


#End Region

#Region "Current Budget Handling"

    Private Sub SetCurrentBudget()
        'Get the value
        mCurrentBudget = Me.clsSms.GetCurrentBudget(Me.pLogin)
        ' Shows the label, a line break, then the balance times 0.01 rounded to two places in N2
        ' format: 1250 shows as 12.50 in the Euro format.
        mLblGuthaben.Text = String.Format("{1}:{0}{2}", Environment.NewLine, My.Resources.Forms.Text_AktuellesGuthaben, String.Format(My.Resources.Forms.Text_Euroformat, Math.Round(Me.mCurrentBudget * 0.01, 2).ToString("N2")))
    End Sub

#End Region

#Region "Test und Aktivieren SendButton: haben wir alle Werte zum Versand von SMS!"

    ''' <summary>
    ''' Send is enabled only for active customers whose balance is strictly above MinBudget, with at
    ''' least one entry, a sender and a message. Type and schedule are checked only when Send is
    ''' clicked.
    ''' </summary>
    Private Sub ActivateButton()
        'nur Aktivkunden duerfen senden
        If pLogin.IsAktivkunde AndAlso mCurrentBudget > Me.clsSms.MinBudget AndAlso Me.clsSms.SmsOrder.Count > 0 _
        AndAlso mCbAbsender.SelectedValue IsNot Nothing _
        AndAlso mCbAbsender.SelectedValue.ToString().Length > 0 AndAlso mTxtMessagebox.Text.Length > 0 Then
            mBtnSenden.Enabled = True
        Else
            mBtnSenden.Enabled = False
        End If
    End Sub

#End Region

    Private Sub mBtnSenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSenden.Click
        'Sms verschicken

        'Check notwendige Daten
        Dim selectedDate As DateTime
        Try
            ' Same parse-or-Nothing check as the save methods; the SMS type is not tested here.
            selectedDate = CDate(String.Format("{0} {1}", mDtpShedulerDate.Text, mDtpShedulerTime.Text))
        Catch ex As Exception
            selectedDate = Nothing
        End Try
        If mCbAbsender.SelectedValue Is Nothing OrElse mCbAbsender.SelectedValue.ToString().Length <= 0 OrElse mTxtMessagebox.Text.Length <= 0 OrElse Me.clsSms.SmsOrder.Count <= 0 OrElse selectedDate = Nothing Then
            MessageBox.Show("geht nicht")
            Exit Sub
        End If

        ' All entry keys are joined with a trailing semicolon, for example "a;b;".
        Dim _recipients As New System.Text.StringBuilder()
        For Each sms As ClientTerminal.AppService.Data.Sms In Me.clsSms.SmsOrder
            _recipients.Append(String.Format("{0};", sms.RecListnummer))
        Next

        Dim hServ As New WebServiceSmsVersand.WebServiceSmsVersand
        hServ.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.SmsVersand)
        ' The SMS type is converted to Int32 here, so a non-numeric type value throws; date and
        ' time are passed as one space-joined string.
        Dim hNode As Xml.XmlElement = hServ.SendSms(pLogin.Username, pLogin.Password, mCbAbsender.SelectedValue.ToString(), _recipients.ToString(), mTxtMessagebox.Text, Convert.ToInt32(mCbSmstyp.SelectedValue), mDtpShedulerDate.Text & " " & mDtpShedulerTime.Text, 0)

        Dim _recipient As String = String.Empty
        Dim _transfersuccess As String = String.Empty
        Dim _sendcosts As String = String.Empty
        Dim _message As String = String.Empty
        ' Each child node is one recipient result. It must carry ToHandy, TransferSuccessfully,
        ' Verkaufskosten and Message; a missing attribute makes GetNamedItem return Nothing, and
        ' reading InnerText then throws.
        For Each x As XmlNode In hNode.ChildNodes
            _recipient = x.Attributes.GetNamedItem("ToHandy").InnerText
            _transfersuccess = x.Attributes.GetNamedItem("TransferSuccessfully").InnerText
            _sendcosts = x.Attributes.GetNamedItem("Verkaufskosten").InnerText
            _message = x.Attributes.GetNamedItem("Message").InnerText


            ' Only the first entry whose key equals ToHandy is updated; a result for a number
            ' matching no entry is dropped.
            For Each s As ClientTerminal.AppService.Data.Sms In Me.clsSms.SmsOrder
                If s.RecListnummer.Equals(_recipient) Then
                    ' The returned cost is multiplied by 0.01 before storing, so "9" becomes 0.09
                    ' and is listed as "0.09 EUR".
                    s.RecListSendekosten = CDbl(_sendcosts) * 0.01
                    ' The service's Message attribute is the status shown in the list.
                    s.RecListMessage = _message
                    ' This value chooses the row colour on the next rebuild: 1 green, any other
                    ' value of 0 or above red.
                    s.RecListSuccessfully = _transfersuccess
                    Exit For
                End If
            Next
        Next

        ' The list is rebuilt first to show per-recipient cost and status, then the balance is
        ' read again and the Send button checked against it.
        Call SetAndFillDataGridHeadline()
        'Re-Call for GuthabenUpdate *g*
        Call SetCurrentBudget()
        ' Re-checked after the new balance, so a balance at or below MinBudget now disables Send.
        Call ActivateButton()
    End Sub

End Class
