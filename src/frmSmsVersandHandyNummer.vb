Imports ClientTerminal.Common
Imports ClientTerminal.Standard
Imports ClientTerminal.AppService.JobService
Imports ClientTerminal.Schnittstelle
Imports ClientTerminal.AppService.Forms.SmsVersand.Transporter

Public Class frmSmsVersandHandyNummer

#Region "Properties"

    Private clsf As New Funktionen
    Private pLogin As Schnittstelle.WebService.AppService.Login.clsLogin
    Private clsSms As New AppService.JobService.Sms.clsSMS(pLogin)

    'Die Handynummer, welche zurück gelesen werden soll
    Private mHandynr As HandyEmpfaenger

#End Region

#Region "Konstruktor"

    ''' <summary>
    ''' Pflicht-Konstruktor 
    ''' </summary>
    Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aHandynr As AppService.Forms.SmsVersand.Transporter.HandyEmpfaenger)

        pLogin = clsL
        ' Field initializers run before this body, so the services get the caller's login here.
        clsSms = New AppService.JobService.Sms.clsSMS(pLogin)

        ' The caller's instance is kept by reference, not copied, so SetHandynummer changes the
        ' caller's object. It must not be Nothing, because PrepareGui reads Recipients on load.
        mHandynr = aHandynr
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

#End Region


#Region "Form Handling"

    ''' <summary>
    ''' Das Form ist geladen, nun werden die Elemente vorbereitet
    ''' </summary>
    Private Sub frmSmsVersandHandyNummer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepareGui()
    End Sub

    ''' <summary>
    ''' Tastatur Funktionen aktivieren
    ''' </summary>
    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is set in the designer, so Enter and Escape reach the form even while the
        ' text box has focus.
        Select Case e.KeyCode
            Case Keys.F1
                StartHelper()
            Case Keys.Enter
                SetHandynummer()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Hilfeseite starten
    ''' </summary>
    Private Sub StartHelper()
        ' The instance is not kept; only creating it matters here.
        Dim clsH As New Helper(Enumeration.HelpPage.Smssenden)
    End Sub
#End Region

#Region "GuiHandling"

    ''' <summary>
    ''' Elemente des Forms vorbereiten
    ''' </summary>
    Private Sub PrepareGui()

        ' Form
        Me.Icon = My.Resources.Images.AppconIcon
        Me.Text = My.Resources.Forms.frmSmsHandynummer_Title

        '-- beschriftung labels
        mBtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
        mBtnUebernehmen.Text = My.Resources.Forms.Text_Save

        mLblHandynummer.Text = My.Resources.Forms.Text_Handynummer

        ' MaxLength limits typing only. The preset number assigned on the next line is not cut to
        ' 20 characters.
        mTxtHandynummer.MaxLength = 20
        mTxtHandynummer.Text = mHandynr.Recipients

        '' Images
        clsf.SetButtonImage(mBtnSchliessen, Enumeration.ButtonImages.Leave)
        clsf.SetButtonImage(mBtnUebernehmen, Enumeration.ButtonImages.Save)

        ' Marking the box as required does not block an empty value: SetHandynummer copies the
        ' text unchecked, so an empty box stores an empty number.
        clsf.SetControltyp(Enumeration.Controltyp.Pflicht, mTxtHandynummer, Nothing)

    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Form schliessen
    ''' </summary>
    Private Sub mBtnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSchliessen.Click
        ' Closing leaves mHandynr untouched, so the caller keeps the previous number.
        Me.Close()
    End Sub


    ''' <summary>
    ''' Handynummer übernehmen
    ''' </summary>
    Private Sub mBtnUebernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnUebernehmen.Click
        SetHandynummer()
    End Sub


#End Region

#Region "Methoden"

    ''' <summary>
    ''' Zurückzugebende Handynummer mit TextBox Inhalt füllen
    ''' </summary>
    Private Sub SetHandynummer()

        ' No DialogResult is set, so a caller can tell accepting from cancelling only by comparing
        ' the number.
        mHandynr.Recipients = mTxtHandynummer.Text
        Me.Close()

    End Sub

#End Region

End Class
