' Shows the application version the user runs next to the current version reported by the update
' service, colours the result, and enables the update job only when the two differ. Loading the
' form sets the captions and then runs the version check. The Download button hands over to the
' update job, and F1 opens the help page for application downloads. The update object is built
' with the login passed to the constructor, so the version query and the update both run under
' that login.
Imports ClientTerminal.Common.Enumeration
Imports ClientTerminal.Standard
Imports ClientTerminal.AppService.JobService.UpdateTool
Public Class frmCurrentApplication

    Private pLogin As New ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin

    Private clsf As New ClientTerminal.Standard.Funktionen

    ''' <summary>
    ''' Field initializers run before the constructor body, so this instance is built with the
    ''' field's default login and is replaced in New.
    ''' </summary>
    Private mCurrentVersion As New ClientTerminal.AppService.JobService.UpdateTool.clsCurrentApplication(pLogin)


    Public Sub New(ByVal clsL As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin)

        pLogin = clsL
        ' Rebuilt after pLogin is assigned so the update object uses the caller's login, not the
        ' default one from the field initializer.
        mCurrentVersion = New ClientTerminal.AppService.JobService.UpdateTool.clsCurrentApplication(pLogin)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub frmCurrentApplication_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call PrepareGui()

    End Sub


    Private Sub PrepareGui()

        Me.Icon = My.Resources.Images.AppconIcon
        Me.Text = My.Resources.Forms.frmCurrentApplication_Titel
        mBtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
        mBtnDownload.Text = My.Resources.Forms.Text_Download
        mLblCurrentAppVersion.Text = My.Resources.Forms.Text_VersionAktuell
        mLblMyAppVersion.Text = My.Resources.Forms.Text_VersionGenutzt
        mGbInfo.Text = My.Resources.Forms.Text_Empfehlung

        clsf.SetButtonImage(mBtnSchliessen, ClientTerminal.Common.Enumeration.ButtonImages.Leave)
        clsf.SetButtonImage(mBtnDownload, ClientTerminal.Common.Enumeration.ButtonImages.Setup)

        ' Runs after the captions are set, and again on every load, so the service is asked for
        ' the version each time the form opens.
        Call Me.SetVersion()
    End Sub

    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Keys.F1
                Call Me.StartHelper()

        End Select

    End Sub

    Private Sub StartHelper()
        Dim hlp As New ClientTerminal.Standard.Helper(ClientTerminal.Common.Enumeration.HelpPage.ApplicationDownload)
    End Sub
  
    Private Sub mBtnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSchliessen.Click
        Call Me.Close()
    End Sub

    Private Sub mBtnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnDownload.Click
        ' Only a True result closes the main window (and with it this dialog), which ends the
        ' application; on False the dialog stays open.
        If ((mCurrentVersion.DoUpdateJob = True)) Then
            Call Me.MdiParent.Close()
        End If


    End Sub

    Private Sub SetVersion()
        Dim version As String
        Dim myversion As String
        myversion = clsf.GetApplicationInfo(ClientTerminal.Common.Enumeration.ApplicationInfo.Version)
        version = mCurrentVersion.GetCurrentApplicationVersion

        mLblMyAppVersionText.Text = myversion
        mLblCurrentAppVersionText.Text = version

        ' Exact, case-sensitive string comparison: "1.2" and "1.2.0" count as different and enable
        ' Download, and so does an empty or Nothing result from the service.
        If Not myversion.Equals(version) Then
            mLblCurrentAppVersionText.ForeColor = Color.Red
            mLblInfo.Text = My.Resources.Forms.frmCurrentApplication_InfoInstall
            mLblInfo.ForeColor = Color.Red
            mBtnDownload.Enabled = True

        Else
            mLblCurrentAppVersionText.ForeColor = Color.Green
            mLblInfo.Text = My.Resources.Forms.frmCurrentApplication_InfoOk
            mLblInfo.ForeColor = Color.Green
            ' Matching versions leave the update job unreachable from this form.
            mBtnDownload.Enabled = False
        End If


    End Sub


End Class
