' Windows form that, on load, sets its icon, title, and close-button text and image from
' resources. It opens the Budget help page from either the title-bar help button or F1. The
' constructor stores the login passed in before InitializeComponent builds the designer controls.
Imports ClientTerminal.Schnittstelle.WebService
Imports ClientTerminal.Common.Enumeration

Public Class frmBudget

#Region "Declarations"
    ''' <summary>
    ''' Shared helper instance; here it only puts the Leave image on the close button.
    ''' </summary>
    Private clsf As New Standard.Funktionen

    ' Contains end user login data
    Private pLogin As Schnittstelle.WebService.AppService.Login.clsLogin
#End Region

#Region "box events"
    ''' <summary>
    ''' pLogin is assigned before InitializeComponent, so it is already set once the designer-built
    ''' controls exist.
    ''' </summary>
    Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin)
        pLogin = clsL
        ' This call is required by the Windows Form Designer.
        ' Add any initialization after the InitializeComponent() call
        '***********************************************************
        InitializeComponent()
    End Sub


    Private Sub frmBudget_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        StartHelper()
    End Sub

    Private Sub frmBudget_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepareGui()
    End Sub

    Private Sub frmBudget_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
#End Region

#Region "private methods"
    ''' <summary>
    ''' The Helper is created for the Budget page and not stored, so whatever it does happens inside
    ''' its constructor.
    ''' </summary>
    Private Sub StartHelper()
        Dim clsH As New Standard.Helper(ClientTerminal.Common.Enumeration.HelpPage.Budget)
    End Sub
    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' http://msdn.microsoft.com/de-de/library/system.windows.forms.keys.aspx
        Select Case e.KeyCode
            ' F1 shares StartHelper with the title-bar help button, so both open the same page.
            Case Keys.F1
                StartHelper()
        End Select
    End Sub

    ''' <summary>
    ''' Runs from Load, after InitializeComponent has created mBtnSchliessen, which this method
    ''' needs.
    ''' </summary>
    Private Sub PrepareGui()
        Me.Icon = My.Resources.Images.AppconIcon
        Me.Text = My.Resources.Forms.frmOrder_Titel
        mBtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
        clsf.SetButtonImage(mBtnSchliessen, ButtonImages.Leave)
    End Sub

#End Region
End Class
