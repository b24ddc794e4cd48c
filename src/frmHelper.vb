''' <summary>
''' Shows in an embedded browser the help page chosen by the enum value given to the constructor,
''' looking up its address when the form loads.
''' </summary>
Public Class frmHelper

    Private clsf As New ClientTerminal.Standard.Funktionen

    ''' <summary>
    ''' Set before InitializeComponent, so it is ready by the time Load fires.
    ''' </summary>
    Private mRequestedHelpPageEnum As ClientTerminal.Common.Enumeration.HelpPage

    Public Sub New(ByVal aRequestedHelpPageEnum As ClientTerminal.Common.Enumeration.HelpPage)
        mRequestedHelpPageEnum = aRequestedHelpPageEnum
        InitializeComponent()
    End Sub

    Private Sub frmHelper_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call PrepareGui()

    End Sub

    Private Sub PrepareGui()
        Me.Text = My.Resources.Forms.frmHelper_Titel
        Me.Icon = My.Resources.Images.AppconIcon
        mWebBrowser.Url = New System.Uri(clsf.GetWebServiceHelpUrl(mRequestedHelpPageEnum))
    End Sub

End Class
