' Presents a dialog where the user picks sending options for a batch of letter-sending items
' before the send process starts. On load, six combo boxes are filled from the customer's
' parameter tables through the shared sending object, and each one preselects the row flagged as
' default. The send button copies the selected ids into every item of the list and sets the
' local-print flag on the sending object. The form closes only if that object reports all required
' parameters present, and the process is then marked as started. Every way of closing passes
' through FormClosing, which closes without asking once the process has started and otherwise asks
' the user to confirm.
Option Strict On
Option Explicit On

Imports ClientTerminal.Common.Enumeration.ButtonImages
Imports ClientTerminal.AppService.Data
Imports ClientTerminal.AppService.JobService
Imports ClientTerminal.Common.Enumeration
Imports ClientTerminal.Schnittstelle.WebService.AppService.Login

Public Class frmBriefversandParameter

    ''' <summary>
    ''' The constructor replaces this with the caller's list, so the items the send button updates
    ''' are the caller's own items.
    ''' </summary>
    Public clsData As New List(Of AppService.Data.Briefversand)
    ''' <summary>
    ''' The constructor replaces this instance too; results such as Printout and ProcessStart are
    ''' written to the caller's object.
    ''' </summary>
    Private clsDok As New AppService.JobService.Briefversand.clsBriefversand
    Private clsf As New ClientTerminal.Standard.Funktionen
    Dim pLogin As clsLogin

    ''' <summary>
    ''' Becomes True only after validation succeeds, and doClose reads it to skip the cancel
    ''' confirmation.
    ''' </summary>
    Dim mProcessStarted As Boolean = False


    ''' <summary>
    ''' ByRef has no visible effect because the parameters are never reassigned; the form only keeps
    ''' the passed references.
    ''' </summary>
    Sub New(ByVal clsL As clsLogin, ByRef aData As List(Of AppService.Data.Briefversand), ByRef aDokManagement As AppService.JobService.Briefversand.clsBriefversand)
        MyBase.New()

        pLogin = clsL
        '
        ' Dieser Aufruf befindet sich im Designer von Windows Forms erforderlich.
        '
        InitializeComponent()
        ' These are set in the constructor, so pLogin and clsDok are ready when Load runs
        ' PrepareGui.
        clsData = aData
        clsDok = aDokManagement
    End Sub

    Private Sub mCmbStartSendProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbStartSendProcess.Click

        ' die extrahierten Parameterwerte für die spätere Anwendung füllen
        For Each clsDoc As AppService.Data.Briefversand In clsData
            ' CStr turns an empty selection (SelectedValue is Nothing) into Nothing rather than
            ' throwing.
            clsDoc.Papier = CStr(mCbPapier.SelectedValue)
            clsDoc.Kuvert = CStr(mCbKuvert.SelectedValue)
            ' The colour box mCbFarbe supplies the Druckart value.
            clsDoc.Druckart = CStr(mCbFarbe.SelectedValue)
            clsDoc.Region = CStr(mCbRegion.SelectedValue)
            clsDoc.Druckmodus = CStr(mCbDruckmodus.SelectedValue)
            clsDoc.Test = CStr(mCbTest.SelectedValue)
        Next

        ' This is set on every click, including clicks where validation then fails.
        clsDok.Printout = mChkLokalPrint.Checked

        ' alle Pflichfelder, die an den Server zu übermitteln sind,
        ' müssen ausgefüllt sein
        If Not clsDok.AllParameterExists Then
            ' The form stays open after this warning so the user can correct the selections.
            MessageBox.Show("Es sind nicht alle erforderlichen Parameter gesetzt." & System.Environment.NewLine & _
                            "Bitte korrigieren Sie Ihre Angaben und versuchen Sie es dann erneut.", _
                            "Sende-Optionen angeben", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' The flag must be set before Close, because Close raises FormClosing, and doClose
            ' would otherwise ask for confirmation.
            mProcessStarted = True
            clsDok.ProcessStart = mProcessStarted
            Me.Close()
        End If

    End Sub

    Private Sub StartHelper()
        ' The Helper is created only for what its constructor does; the reference is discarded
        ' immediately.
        Dim clsH As New Standard.Helper(ClientTerminal.Common.Enumeration.HelpPage.Briefsenden)
    End Sub

    ''' <summary>
    ''' Keys pressed inside child controls reach this form-level handler only when KeyPreview is
    ''' enabled.
    ''' </summary>
    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                StartHelper()
        End Select
    End Sub

    Private Sub frmFinalOrderParameter__HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        StartHelper()
    End Sub

    Private Sub frmFinalOrderParameter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PrepareGui()
    End Sub


    Private Sub PrepareGui()
        Me.Icon = My.Resources.Images.PrinorioIcon
        Me.Text = My.Resources.Forms.frmFinalOrderParameter_Titel

        mCmbStartSendProcess.Text = My.Resources.Forms.frmFinalOrderParameter_Senden
        mCmbAbbrechen.Text = My.Resources.Forms.Text_Schliessen

        mGroupBoxSenden.Text = My.Resources.Forms.frmFinalOrderParameter_GroupBoxSenden
        mGroupBoxOptionDetail.Text = My.Resources.Forms.frmFinalOrderParameter_GroupBoxOptionDetail
        mChkLokalPrint.Text = My.Resources.Forms.frmFinalOrderParameter_GroupBoxOptionDetail_LokalPrint
        mLblPapier.Text = My.Resources.Forms.frmFinalOrderParameter_LabelPapier
        mLblKuvert.Text = My.Resources.Forms.frmFinalOrderParameter_LabelKuvert
        mLblRegion.Text = My.Resources.Forms.frmFinalOrderParameter_LabelRegion
        mLblDruckart.Text = My.Resources.Forms.frmFinalOrderParameter_LabelDruckart
        mLblDruckmodus.Text = My.Resources.Forms.frmFinalOrderParameter_LabelDruckmodus
        mLblTest.Text = My.Resources.Forms.frmFinalOrderParameter_LabelTest


        clsf.SetButtonImage(mCmbStartSendProcess, Send)
        clsf.SetButtonImage(mCmbAbbrechen, ButtonImages.Leave)


        With mCbPapier
            ' Each parameter table must provide the columns id, value and default, which are used
            ' for binding and for the default lookup.
            Dim dt As Data.DataTable = clsDok.GetAllParameterOfCustomer(pLogin, SendenParameter.Papier)
            .DataSource = dt
            .ValueMember = "id"
            .DisplayMember = "value"
            SetSelectedDefaultValue(dt, mCbPapier)
        End With

        With mCbKuvert
            Dim dt As Data.DataTable = clsDok.GetAllParameterOfCustomer(pLogin, SendenParameter.Kuvert)
            .DataSource = dt
            .ValueMember = "id"
            .DisplayMember = "value"
            SetSelectedDefaultValue(dt, mCbKuvert)
        End With

        With mCbRegion
            Dim dt As Data.DataTable = clsDok.GetAllParameterOfCustomer(pLogin, SendenParameter.Region)
            .DataSource = dt
            .ValueMember = "id"
            .DisplayMember = "value"
            SetSelectedDefaultValue(dt, mCbRegion)
        End With

        With mCbFarbe
            Dim dt As Data.DataTable = clsDok.GetAllParameterOfCustomer(pLogin, SendenParameter.Druckart)
            .DataSource = dt
            .ValueMember = "id"
            .DisplayMember = "value"
            SetSelectedDefaultValue(dt, mCbFarbe)
        End With
        With mCbDruckmodus
            Dim dt As Data.DataTable = clsDok.GetAllParameterOfCustomer(pLogin, SendenParameter.Druckmodus)
            .DataSource = dt
            .ValueMember = "id"
            .DisplayMember = "value"
            SetSelectedDefaultValue(dt, mCbDruckmodus)
        End With

        With mCbTest
            Dim dt As Data.DataTable = clsDok.GetAllParameterOfCustomer(pLogin, SendenParameter.Test)
            .DataSource = dt
            .ValueMember = "id"
            .DisplayMember = "value"
            SetSelectedDefaultValue(dt, mCbTest)
        End With

    End Sub

    ''' <summary>
    ''' Selects the first row whose default equals 1. For example, with defaults 0, 1, 1, the second
    ''' row's id is selected. If no row has default 1, the box keeps whatever item the binding
    ''' selected. A null default makes Convert.ToInt32 throw.
    ''' </summary>
    Private Sub SetSelectedDefaultValue(ByVal aParameterDt As Data.DataTable, ByVal aCombobox As ComboBox)
        Dim found As Boolean = False
        With aCombobox
            For Each clsR As Data.DataRow In aParameterDt.Rows

                Select Case Convert.ToInt32(clsR.Item("default"))
                    Case 1
                        .SelectedValue = clsR.Item("id")
                        found = True
                    Case 0
                        'nop
                End Select
                If found Then Exit For
            Next
        End With
    End Sub

    ''' <summary>
    ''' doClose returns True to keep the form open, so its result maps directly onto Cancel.
    ''' </summary>
    Private Sub frmFinalOrderParameter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = doClose()
    End Sub

    Private Sub mCmbAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbAbbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' if send procvess were started this can not be interrupted
    ''' </summary>
    Private Function doClose() As Boolean
        If mProcessStarted Then
            ' mProcessStarted is True on this branch, so this always returns False and the close
            ' goes ahead.
            Return Not mProcessStarted
        Else


            Dim clsRes As DialogResult = MessageBox.Show("Das vorbereitende Sendevorgang wird abgebrochen." & System.Environment.NewLine & _
                                                        "Wollen Sie den Vorgang abbrechen und zurückkehren?", _
                                                        "Abbruch der Sendevorbereitung", _
                                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Yes returns False, which lets the form close; No returns True, which cancels the
            ' close, whether it came from the close button or the window frame.
            Return Not clsRes.Equals(DialogResult.Yes)
        End If

    End Function

End Class
