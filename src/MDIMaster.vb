' Hosts the MDI main window for a logged-in user: it labels menus and toolbar shortcuts, hides the
' file and print buttons, and shows the admin menu only for admin users. Menu and shortcut clicks
' become lowercase command keys passed to Call_MenueStart. That method re-confirms the customer's
' activation through the shared login object before opening the matching child form. When the
' window is first shown, it lists overdue invoices and offers an update if the running version
' differs from the one the service reports. A picture box is re-centred on each resize and shown
' or hidden with the window's focus.
Imports ClientTerminal.AppService.JobService.Schrift

Public Class MDIMaster

    Private clsf As New ClientTerminal.Standard.Funktionen
    ''' <summary>
    ''' Login object shared with most child forms and with the invoice and update services;
    ''' Call_MenueStart also writes its IsAktivkunde flag before each command.
    ''' </summary>
    Private pLogin As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin

    Private m_ChildFormNumber As Integer = 0

    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles NewWindowToolStripMenuItem.Click, NewToolStripButton.Click, NewToolStripMenuItem.Click
    End Sub

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripButton.Click, OpenToolStripMenuItem.Click
        ' Routed through Call_MenueStart, so the activation check runs first; that method has no
        ' case for the openfile key, so it shows its Else message.
        Call_MenueStart("openfile")
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        Call_MenueStart("savefile")
    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CutToolStripMenuItem.Click
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToolStripMenuItem.Click
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteToolStripMenuItem.Click
    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' The toolbar's visibility follows whatever Checked state the menu item has when this
        ' handler runs.
        mToolStrip.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StatusBarToolStripMenuItem.Click
        mStatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CascadeToolStripMenuItem.Click
        ' These four layout handlers only rearrange the existing MDI children; none adds or closes
        ' a child.
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ' MdiChildren returns an array, so closing forms inside the loop does not disturb the
            ' enumeration.
            ChildForm.Close()
        Next
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Designer controls must exist before PrepareGui, because it assigns their images, texts
        ' and visibility.
        PrepareGui()
    End Sub

    Public Sub New(ByVal clsL As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin)
        ' pLogin is stored before PrepareGui runs, since PrepareGui reads the user name and admin
        ' level from it.
        pLogin = clsL
        InitializeComponent()
        PrepareGui()
    End Sub

    Private Sub MDIMaster_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Überfällige Rechnungen werden geprüft.
        Dim clsS As New clsSchrift(pLogin)
        ' The invoice service is created for this one call and released right after the overdue
        ' table is fetched.
        Dim dt As DataTable = clsS.GetInvoiceUeberfaellig(pLogin)
        clsS = Nothing

        ' Nothing is shown when the service returns Nothing or an empty table.
        Dim HasDueInvoice As Boolean = dt IsNot Nothing AndAlso dt.Rows.Count > 0

        If HasDueInvoice Then
            ' ItemCount counts listed rows: once the fifth row is appended, an ellipsis line is
            ' added and the loop stops. For example, eight overdue invoices show five entries plus
            ' "...", and exactly five rows also get the ellipsis.
            Dim ItemCount As Integer = 1
            Dim clsList As New Text.StringBuilder

            For Each r As DataRow In dt.Rows
                ' Each line joins the document number, the gross amount in the euro resource
                ' format, and the first ten characters of the due date's string form. A due value
                ' shorter than ten characters makes Substring throw, and a non-numeric amount
                ' makes CDbl throw.
                clsList.AppendLine(r.Item("schriftverkehrnummer") & " in Höhe von " & String.Format(My.Resources.Forms.Text_Euroformat, CDbl(r.Item("schriftbrutto"))) & " vom " & r.Item("faelligam").ToString.Substring(0, 10))
                If ItemCount >= 5 Then
                    clsList.AppendLine("...")
                    Exit For
                Else
                    ItemCount += 1
                End If
            Next

            MessageBox.Show(String.Concat("Bitte überweisen Sie noch Ihre überfälligen Bestellungen:", Environment.NewLine, clsList.ToString), "Überfällige Bestellungen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Dim clsUpdate As New ClientTerminal.AppService.JobService.UpdateTool.clsCurrentApplication(pLogin)
        ' The version check is an exact string match, so any textual difference from the service's
        ' version triggers the prompt, not only a newer version.
        Dim cur_version As String = clsf.GetApplicationInfo(ClientTerminal.Common.Enumeration.ApplicationInfo.Version)
        Dim last_version As String = clsUpdate.GetCurrentApplicationVersion

        If Not cur_version.Equals(last_version) Then
            If MessageBox.Show(String.Format(My.Resources.Messages.DownloadCenter_MsgText, Environment.NewLine, last_version), String.Format(My.Resources.Messages.DownloadCenter_MsgTitle), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ' Accepting opens the update window through the normal command path, including its
                ' activation check, and hides the background picture.
                Call_MenueStart("update")
                mPictureBox.Visible = False
            End If
        End If
    End Sub

    Private Sub PrepareGui()
        ' The title includes the user name from pLogin, so pLogin must already be assigned when
        ' this runs.
        Me.Text = String.Format("{0} - ({1}: {2})", My.Resources.Forms.MdiMaster_Titel, "Angemeldet als", pLogin.Username)
        mToolStrip.Visible = True
        mMenuStrip.Visible = True
        Me.Icon = My.Resources.Images.AppconIcon

        ' Positions the picture box once, before any resize event has fired.
        Call GuiDrawing()

        BriefeOnlineSendenToolStripMenuItem.Image = My.Resources.Images.DeutschePost
        BriefeOnlineSendenToolStripMenuItem.Text = My.Resources.Forms.frmPrepare_Titel
        BriefeOnlineFaxenToolStripMenuItem.Image = My.Resources.Images.Fax
        BriefeOnlineFaxenToolStripMenuItem.Text = My.Resources.Forms.frmFax_Titel
        BuchToolStripMenuItem.Image = My.Resources.Images.Buch
        BuchToolStripMenuItem.Text = My.Resources.Forms.frmBuch_Titel
        AuftragshistorieToolStripMenuItem.Image = My.Resources.Images.Report
        AuftragshistorieToolStripMenuItem.Text = My.Resources.Forms.frmAuftragshistorie_Titel
        SchriftverkehrToolStripMenuItem.Text = My.Resources.Forms.frmSchriftverkehr_Title
        SmsOnlineSendenToolStripMenuItem.Image = My.Resources.Images.Sms
        SmsOnlineSendenToolStripMenuItem.Text = My.Resources.Forms.frmSms_Title
        OnlineHilfeToolStripMenuItem.Text = My.Resources.Forms.frmHelper_Titel
        OnlineHilfeToolStripMenuItem.Image = My.Resources.Images.Unknown
        UpdateOnlineToolStripMenuItem.Text = My.Resources.Forms.frmCurrentApplication_Titel
        UpdateOnlineToolStripMenuItem.Image = My.Resources.Images.Setup
        InfoToolStripMenuItem.Image = My.Resources.Images.vbinformation
        GuthabenToolStripMenuItem.Text = My.Resources.Forms.frmOrder_Titel
        GuthabenToolStripMenuItem.Image = My.Resources.Images.Kasse

        mDeutschePostToolStripShortCutItem.Image = My.Resources.Images.DeutschePost
        mDeutschePostToolStripShortCutItem.Text = My.Resources.Forms.frmPrepare_Titel
        mFaxToolStripShortCutItem.Image = My.Resources.Images.Fax
        mFaxToolStripShortCutItem.Text = My.Resources.Forms.frmFax_Titel
        mBuchToolStripShortCutItem.Image = My.Resources.Images.Buch
        mBuchToolStripShortCutItem.Text = My.Resources.Forms.frmBuch_Titel
        mAuftragshistorieStripShortCutItem.Image = My.Resources.Images.Report
        mAuftragshistorieStripShortCutItem.Text = My.Resources.Forms.frmAuftragshistorie_Titel

        mSmsStripShortCutItem.Image = My.Resources.Images.Sms
        mSmsStripShortCutItem.Text = My.Resources.Forms.frmSms_Title
        mHelpToolStripShortCutItem.Text = My.Resources.Forms.frmHelper_Titel
        mHelpToolStripShortCutItem.Image = My.Resources.Images.Unknown

        'Keine Drucken- und Speicherfunktion anbieten
        Dim DontUseList As New List(Of Object)
        With DontUseList
            .Add(NewToolStripButton)
            .Add(OpenToolStripButton)
            .Add(SaveToolStripButton)
            .Add(PrintToolStripButton)
            .Add(PrintPreviewToolStripButton)
            .Add(ToolStripSeparator1)
            .Add(ToolStripSeparator2)
        End With

        ' Items are stored as Object, so each is tried as a button and as a separator and hidden
        ' by whichever cast succeeds. An item of any other type would be skipped without error.
        For Each _strip As Object In DontUseList
            Dim dToolStripButton As ToolStripButton = TryCast(_strip, ToolStripButton)
            Dim dToolStripSeparator As ToolStripSeparator = TryCast(_strip, ToolStripSeparator)

            If dToolStripButton IsNot Nothing Then
                dToolStripButton.Visible = False
            End If

            If dToolStripSeparator IsNot Nothing Then
                dToolStripSeparator.Visible = False
            End If
        Next

        ' The admin menu appears for any positive admin level; zero or a negative level hides it.
        AdminToolStripMenuItem.Visible = pLogin.IsAdminLevel > 0

        Dim copyright As String = clsf.GetApplicationInfo(ClientTerminal.Common.Enumeration.ApplicationInfo.Copyright)
        mToolStripStatusLblCopyright.Text = String.Format("{0} -", copyright)

        Dim name As String = clsf.GetApplicationInfo(ClientTerminal.Common.Enumeration.ApplicationInfo.Name)
        mToolStripStatusLblApplication.Text = String.Format("{0}: {1} -", My.Resources.Forms.Text_Produkt, name)

        Dim version As String = clsf.GetApplicationInfo(ClientTerminal.Common.Enumeration.ApplicationInfo.Version)
        mToolStripStatusLblRevision.Text = String.Format("{0}: {1}", My.Resources.Forms.Text_Revision, version)
    End Sub

    Private Sub GuiDrawing()
        ' The default image is set only when none is present, so an image assigned elsewhere is
        ' kept.
        If mPictureBox.Image Is Nothing Then
            mPictureBox.Image = My.Resources.Images.WorkflowSteps
        End If

        'Auf der Form zentrieren.
        Dim _left As Object = (Me.Width - mPictureBox.Width) * 0.5
        Dim _top As Object = (Me.Height - mPictureBox.Height - 2) * 0.5

        mPictureBox.Top = _top
        mPictureBox.Left = _left
    End Sub

    Private Sub frmMaster_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' The picture box is visible while the main window has focus and hidden when the window
        ' loses it.
        mPictureBox.Visible = True
    End Sub


    Private Sub frmMaster_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        mPictureBox.Visible = False
    End Sub

    Private Sub frmMaster_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Re-centres the picture box after each size change, using the form's new width and
        ' height.
        Call GuiDrawing()
    End Sub

    Private Sub CallShortCutEvents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mHelpToolStripShortCutItem.Click, mDeutschePostToolStripShortCutItem.Click, mFaxToolStripShortCutItem.Click, mBuchToolStripShortCutItem.Click, mAuftragshistorieStripShortCutItem.Click, mSmsStripShortCutItem.Click
        Dim calledName As String = String.Empty
        Dim lButton As ToolStripButton = TryCast(sender, ToolStripButton)

        If lButton IsNot Nothing Then
            ' The selector is always True inside this If, so the first case whose Equals returns
            ' True wins. A sender that is not a ToolStripButton leaves the key empty, and
            ' Call_MenueStart answers an empty key with its placeholder message.
            Select Case lButton IsNot Nothing
                Case lButton.Equals(mDeutschePostToolStripShortCutItem) : calledName = "briefesenden"
                Case lButton.Equals(mFaxToolStripShortCutItem) : calledName = "briefefaxen"
                Case lButton.Equals(mSmsStripShortCutItem) : calledName = "smssenden"
                Case lButton.Equals(mBuchToolStripShortCutItem) : calledName = "buchdruck"
                Case lButton.Equals(mAuftragshistorieStripShortCutItem) : calledName = "auftragshistorie"
                Case lButton.Equals(mHelpToolStripShortCutItem) : calledName = "help"
                Case Else : calledName = String.Empty
            End Select
        End If

        Call_MenueStart(calledName)
    End Sub

    Private Sub CallMenueEvents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BriefeOnlineSendenToolStripMenuItem.Click, BriefeOnlineFaxenToolStripMenuItem.Click, BuchToolStripMenuItem.Click, AuftragshistorieToolStripMenuItem.Click, OnlineHilfeToolStripMenuItem.Click, UpdateOnlineToolStripMenuItem.Click, InfoToolStripMenuItem.Click, SmsOnlineSendenToolStripMenuItem.Click, GuthabenToolStripMenuItem.Click, KundeninfoToolStripMenuItem.Click, PartnerToolStripMenuItem.Click, SchriftverkehrToolStripMenuItem.Click, TestToolStripMenuItem.Click, OptionsToolStripMenuItem.Click
        Dim calledName As String = String.Empty
        Dim lMenuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)

        If lMenuItem IsNot Nothing Then
            ' Uses the same first-match pattern as the shortcut handler. OptionsToolStripMenuItem
            ' is wired to this handler but has no case, so it yields an empty key. "adminPartner"
            ' still matches because Call_MenueStart lowercases the key.
            Select Case lMenuItem IsNot Nothing
                Case lMenuItem.Equals(KundeninfoToolStripMenuItem) : calledName = "kundendaten"
                Case lMenuItem.Equals(BriefeOnlineSendenToolStripMenuItem) : calledName = "briefesenden"
                Case lMenuItem.Equals(BriefeOnlineFaxenToolStripMenuItem) : calledName = "briefefaxen"
                Case lMenuItem.Equals(SmsOnlineSendenToolStripMenuItem) : calledName = "smssenden"
                Case lMenuItem.Equals(BuchToolStripMenuItem) : calledName = "buchdruck"
                Case lMenuItem.Equals(AuftragshistorieToolStripMenuItem) : calledName = "auftragshistorie"
                Case lMenuItem.Equals(SchriftverkehrToolStripMenuItem) : calledName = "schriftverkehr"
                Case lMenuItem.Equals(OnlineHilfeToolStripMenuItem) : calledName = "help"
                Case lMenuItem.Equals(UpdateOnlineToolStripMenuItem) : calledName = "update"
                Case lMenuItem.Equals(InfoToolStripMenuItem) : calledName = "info"
                Case lMenuItem.Equals(GuthabenToolStripMenuItem) : calledName = "budget"
                Case lMenuItem.Equals(PartnerToolStripMenuItem) : calledName = "adminPartner"
                Case lMenuItem.Equals(TestToolStripMenuItem) : calledName = "dotest"
                Case Else : calledName = String.Empty
            End Select
        End If

        Call_MenueStart(calledName)
    End Sub

    Private Sub Call_MenueStart(ByVal aMenueName As String)
        ' Activation is re-queried with the stored credentials before every command, and the
        ' result is cached back on pLogin.
        pLogin.IsAktivkunde = pLogin.FirstLogin(pLogin.Username, pLogin.Password)

        If pLogin.IsAktivkunde = False Then
            ' An inactive customer gets this message, the main window closes, and no child form is
            ' opened for the requested command.
            MessageBox.Show(String.Format("Sie sind zurzeit nicht aktiviert.{0}Aus diesem Grunde wird die Anwendung beendet.", Environment.NewLine), "Lizenz ungültig", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        ' Keys are compared lowercased, so callers may pass any casing; unmatched keys, including
        ' empty ones, fall to the Else message.
        Select Case aMenueName.ToLower
            Case "kundendaten" : Call Call_Kundendaten()
            Case "briefesenden" : Call Call_BriefeSenden()
            Case "briefefaxen" : Call Call_FaxeSenden()
            Case "buchdruck" : Call Call_PrintBook()
            Case "smssenden" : Call Call_SmsSenden()
            Case "auftragshistorie" : Call Call_Auftragshistorie()
            Case "schriftverkehr" : Call Call_Schriftverkehr()
            Case "help" : Call Call_Help()
            Case "update" : Call Call_Update()
            Case "info" : Call Call_Info()
            Case "budget" : Call Call_Budget()
            Case "adminpartner" : Call Call_Partner()

            Case "dotest" : Call Call_Test()
            Case Else
                MessageBox.Show("Das Menü bzw. das zugehörige Event ist noch nicht belegt." & Environment.NewLine & "Ich arbeite ja noch dran." & Environment.NewLine & Environment.NewLine & "Gruss Der Max ;-)", "Menü noch nicht belegt.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub Call_Kundendaten()
        ' The customer form opens as an MDI child at its designed size, unlike the forms below
        ' that are maximized after showing.
        Dim frm As New frmCustomer(pLogin)
        frm.MdiParent = Me
        frm.Show()
        frm.BringToFront()
    End Sub

    Private Sub Call_BriefeSenden()
        Dim frmBriefe As New frmBriefversand(pLogin)

        frmBriefe.MdiParent = Me
        frmBriefe.Show()
        frmBriefe.BringToFront()
        ' Maximizing after Show and BringToFront makes the child fill the MDI client area. The
        ' fax, book, history, correspondence, SMS, budget and partner launchers follow the same
        ' sequence.
        frmBriefe.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Call_FaxeSenden()
        Dim frmFax As New frmFaxversand(pLogin)

        frmFax.MdiParent = Me
        frmFax.Show()
        frmFax.BringToFront()
        frmFax.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Call_PrintBook()
        Dim frmPb As New frmPrintBook(pLogin)
        frmPb.MdiParent = Me
        frmPb.Show()
        frmPb.BringToFront()
        frmPb.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Call_Auftragshistorie()
        Dim frmAuf As New frmAuftragsHistorie(pLogin)
        frmAuf.MdiParent = Me
        frmAuf.Show()
        frmAuf.BringToFront()
        frmAuf.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Call_Schriftverkehr()
        Dim frmSchrift As New frmSchriftverkehr(pLogin)
        frmSchrift.MdiParent = Me
        frmSchrift.Show()
        frmSchrift.BringToFront()
        frmSchrift.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Call_SmsSenden()
        Dim frmSmsView As New frmSms(pLogin)
        frmSmsView.MdiParent = Me
        frmSmsView.Show()
        frmSmsView.BringToFront()
        frmSmsView.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Call_Help()
        ' Help opens as an independent window with no MdiParent and without the login, starting at
        ' the Start help page.
        Dim frmHilfe As New frmHelper(ClientTerminal.Common.Enumeration.HelpPage.Start)
        frmHilfe.Show()
        frmHilfe.Show()
    End Sub

    Private Sub Call_Update()
        ' The update form ends up as an MDI child brought to the front but not maximized.
        Dim frmUpdate As New frmCurrentApplication(pLogin)
        frmUpdate.Show()
        frmUpdate.MdiParent = Me
        frmUpdate.Show()
        frmUpdate.BringToFront()
    End Sub

    Private Sub Call_Info()
        ' Info opens as a separate top-level window, not as an MDI child.
        Dim frmI As New frmInfo(pLogin)
        frmI.Show()
    End Sub

    Private Sub Call_Budget()
        Dim frmO As New frmOrder(pLogin)
        frmO.MdiParent = Me
        frmO.Show()
        frmO.BringToFront()
        frmO.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Call_Test()
        ' The test form opens as an MDI child at its designed size, without maximizing.
        Dim frmT As New frmTest(pLogin)
        frmT.MdiParent = Me
        frmT.Show()
    End Sub

    Private Sub Call_SerienBriefeSenden()
        MessageBox.Show("Serienbriefe sollten hier konfiguriert werden.")
    End Sub

    Private Sub Call_Partner()
        Dim frmP As New frmPartner(pLogin)
        frmP.MdiParent = Me
        frmP.Show()
        frmP.BringToFront()
        frmP.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub Call_OpenFile()
        ' The dialog starts in the user's Documents folder; the filter lists text files first,
        ' which makes them the default, and all files second.
        Dim OpenFileDialog As New OpenFileDialog

        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog.Filter = "Textdateien (*.txt)|*.txt|Alle Dateien (*.*)|*.*"
        If (OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim FileName As String = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub Call_SaveFile()
        ' Uses the same starting folder and filter pairs as the open dialog, with text files as
        ' the default choice.
        Dim SaveFileDialog As New SaveFileDialog

        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog.Filter = "Textdateien (*.txt)|*.txt|Alle Dateien (*.*)|*.*"

        If (SaveFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Dim FileName As String = SaveFileDialog.FileName
        End If
    End Sub

End Class
