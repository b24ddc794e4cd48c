' Sets up a form for sending SMS messages, created with the caller's login, which the SMS service
' uses. On load, PrepareGui fills the icon, the title and the button captions from resources and
' assigns the button images. It then runs CalculateMessage, ActivateButton,
' SetAndFillDataGridHeadline and SetStandards in that fixed order. Both the Delete key and the
' remove button go to DeleteItems, and only the button then re-runs ActivateButton. F1 opens the
' help page for SMS sending.
Imports ClientTerminal.Schnittstelle.WebService.AppService.Login
Imports ClientTerminal.AppService.JobService.Sms
Imports ClientTerminal.Common
Imports ClientTerminal.Standard
Public Class frmVorlage
	''' <summary>
	''' Shared helper, used here to put images on the buttons.
	''' </summary>
	Private clsf As New Funktionen
	Private pLogin As clsLogin

	Private clsSms As clsSMS = New clsSMS(pLogin)
	''' <summary>
	''' 160 matches the length of one standard GSM text message.
	''' </summary>
	Private mMaxZeichenProSms As Integer = 160
	Private mRecipient As DataTable = New DataTable
	Private mCurrentBudget As Double = 0

	''' <summary>
	''' A login is required, because the SMS service is built from it.
	''' </summary>
	Public Sub New(ByVal clsL As clsLogin)
		MyBase.New()
		pLogin = clsL
		' Field initializers run before this body, so the services get the caller's login here.
		clsSms = New clsSMS(pLogin)
		'InitializeComponent wird für Windows Form-Designer benötigt.
		InitializeComponent()
	End Sub

	Private Sub frmVorlage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		PrepareGui()
	End Sub
	''' <summary>
	''' The form only receives these keys when KeyPreview is set or no child control handles them
	''' first.
	''' </summary>
	Private Sub FormKeyboard_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Select Case e.KeyCode
			Case Keys.F1
				Me.StartHelper()
			Case Keys.Delete
				Me.DeleteItems()
		End Select
	End Sub
	Private Sub StartHelper()
		' The helper is created for the SMS-sending help page and is not kept by the form.
		Dim oHelper As New Standard.Helper(Common.Enumeration.HelpPage.Smssenden)
	End Sub
	Private Sub PrepareGui()

		Me.Icon = My.Resources.Images.AppconIcon
		Me.Text = My.Resources.Forms.frmSms_Title

		Me.mBtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
		Me.mBtnSenden.Text = My.Resources.Forms.Text_Senden

		' Runs after the send and close captions are set, but before the list buttons are
		' labelled.
		Me.CalculateMessage()

		Me.mBtnHinzufuegen.Text = My.Resources.Forms.Text_Add
		Me.mBtnBearbeiten.Text = My.Resources.Forms.Text_Aktualisieren
		Me.mBtnEntfernen.Text = My.Resources.Forms.Text_Entfernen
		Me.mBtnOeffnen.Text = My.Resources.Forms.Text_Open
		Me.mBtnSave.Text = My.Resources.Forms.Text_Save

		clsf.SetButtonImage(Me.mBtnSchliessen, Enumeration.ButtonImages.Leave)
		clsf.SetButtonImage(Me.mBtnSenden, Enumeration.ButtonImages.Send)

		clsf.SetButtonImage(Me.mBtnHinzufuegen, Enumeration.ButtonImages.Add)
		clsf.SetButtonImage(Me.mBtnBearbeiten, Enumeration.ButtonImages.Refresh)
		clsf.SetButtonImage(Me.mBtnEntfernen, Enumeration.ButtonImages.Delete)
		clsf.SetButtonImage(Me.mBtnOeffnen, Enumeration.ButtonImages.Open)
		clsf.SetButtonImage(Me.mBtnSave, Enumeration.ButtonImages.Save)

		' Runs once all captions and images are in place.
		Me.ActivateButton()

		Me.SetAndFillDataGridHeadline()
		Me.SetStandards()
	End Sub
	''' <summary>
	''' ActivateButton follows the removal so it sees the updated list.
	''' </summary>
	Private Sub mBtnEntfernen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnEntfernen.Click
		Me.DeleteItems()
		Me.ActivateButton()
	End Sub
	Private Sub mBtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnSave.Click

	End Sub

	Private Sub mBtnOeffnen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnOeffnen.Click

	End Sub

	Private Sub mBtnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSchliessen.Click
		' Closing the form ends this SMS session; nothing here is saved first.
		Me.Close()
	End Sub

	Private Sub mBtnHinzufuegen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnHinzufuegen.Click

	End Sub
	Private Sub mBtnBearbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnBearbeiten.Click
		Me.EditItem()
	End Sub

	Private Sub ActivateButton()

	End Sub
	Private Sub CalculateMessage()

	End Sub
	Private Sub SetStandards()

	End Sub
	Private Sub SetAndFillDataGridHeadline()
	End Sub

	Private Sub EditItem()

	End Sub
	Private Sub DeleteItems()

	End Sub
End Class
