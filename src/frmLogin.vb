' Login window. On load it checks that the web-service URL can be reached, then sets captions,
' button images and a version line. On OK it passes the typed user and password to the shared
' login object. A successful login hides this form, opens the main MDI window modally with the
' same login object, and closes this form when that window returns. Failed attempts are counted,
' and the form closes after the third.
Imports ClientTerminal.Standard
Imports ClientTerminal.Common
Imports ClientTerminal.Schnittstelle

Public Class frmLogin

#Region "Properties"

    Private clsf As New Funktionen
    Private clsL As New Schnittstelle.WebService.AppService.Login.clsLogin
    ''' <summary>
    ''' Counts failed attempts for the whole life of the form and is never reset, so the third
    ''' failure closes the form.
    ''' </summary>
    Private mLoginFailedCounter As Integer = 0

#End Region


#Region "Button"

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        Dim blnLogin = clsL.FirstLogin(mTxtUser.Text, mTxtPassword.Text)

        Select Case blnLogin

            Case False
                mLoginFailedCounter = mLoginFailedCounter + 1

                ' Example: after the second failure the message reads "2 von max. 3" and asks for
                ' a retry; at the third, IIf picks the exit text, and the check after the Select
                ' closes the form.
                MessageBox.Show(CStr("Ups, " & mLoginFailedCounter & " von max. 3 Fehlversuchen." _
                                & System.Environment.NewLine & IIf(mLoginFailedCounter < 3, _
                                        "Bitte erneut versuchen.", "Die Anwendung wird beendet.")), _
                                        "Login failed", MessageBoxButtons.OK, MessageBoxIcon.Error)

                mTxtPassword.Text = String.Empty
                mTxtPassword.Focus()

            Case True
                'MDIMaster aufbauen und anzeigen
                Me.ShowInTaskbar = False
                Dim MDIMaster As New MDIMaster(clsL)
                Me.Visible = False
                ' ShowDialog blocks until the main window closes, so Me.Close only runs after that
                ' session ends.
                MDIMaster.ShowDialog()
                Me.Close()

        End Select

        If mLoginFailedCounter >= 3 Then Me.Close()

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub


#End Region


#Region "FormHandling"

    Public Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Erreichbarkeit der Web-Service Url prüfen 
        'ansonsten Fehlermeldung und Terminal wird beendet.
        If clsf.ExternalUrlIsAlive(clsf.SetWebServiceUrl(Enumeration.WebService.Kundeninformation)) = True Then

            Call PrepareGui()

        Else

            MessageBox.Show(String.Format("Der Terminal-Server ist zurzeit nicht erreichbar.{0}Die Anwendung wird vorerst beendet.{0}{0}Bitte versuchen Sie es später erneut.", Environment.NewLine), _
                        "Terminal temporär nicht verfügbar", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Me.Close()

        End If

        Call PrepareGui()

    End Sub

#End Region


#Region "GUI Handling"

    Private Sub PrepareGui()

        Me.Icon = My.Resources.Images.AppconIcon
        Me.Text = My.Resources.Forms.frmLogin_Title

        clsf.SetButtonImage(Me.OK, Enumeration.ButtonImages.Check)
        clsf.SetButtonImage(Me.Cancel, Enumeration.ButtonImages.Leave)


        Dim lAppCopy As String = clsf.GetApplicationInfo(Enumeration.ApplicationInfo.Copyright)
        Dim lAppName As String = clsf.GetApplicationInfo(Enumeration.ApplicationInfo.Name)
        Dim lAppVersion As String = clsf.GetApplicationInfo(Enumeration.ApplicationInfo.Version)

        Me.mlblVersion.Text = String.Format("{0} - {1}: {2} {3}: {4}", lAppCopy, My.Resources.Forms.Text_Produkt, lAppName, My.Resources.Forms.Text_Revision, lAppVersion)

    End Sub

#End Region

End Class
