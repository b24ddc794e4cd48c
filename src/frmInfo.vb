Imports ClientTerminal.Common

Public Class frmInfo

    Private clsf As New ClientTerminal.Standard.Funktionen
    Private pLogin As Schnittstelle.WebService.AppService.Login.clsLogin

    Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin)
        ' pLogin must not be Nothing, because PrepareGui reads its Username during Load. A missing
        ' login therefore fails when the form loads, not when it is constructed.
        pLogin = clsL
        ' Dieser Aufruf wird vom Designer benötigt.
        InitializeComponent()
    End Sub

    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepareGui()
    End Sub

#Region "private Methods"
    Private Sub PrepareGui()
        Me.Icon = My.Resources.Images.AppconIcon
        Me.Text = clsf.GetApplicationInfo(Enumeration.ApplicationInfo.Name)
        mLblInfo.Text = String.Join(Environment.NewLine, clsf.GetApplicationInfo(Enumeration.ApplicationInfo.Name),
                                    clsf.GetApplicationInfo(Enumeration.ApplicationInfo.Version),
                                    clsf.GetApplicationInfo(Enumeration.ApplicationInfo.Company),
                                    clsf.GetApplicationInfo(Enumeration.ApplicationInfo.Copyright),
                                    pLogin.Username)
        mCmbSchliessen.Text = My.Resources.Forms.Text_Schliessen
        clsf.SetButtonImage(mCmbSchliessen, Enumeration.ButtonImages.Leave)
    End Sub

    Private Sub mCmbSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCmbSchliessen.Click
        Me.Close()
    End Sub
#End Region

End Class
