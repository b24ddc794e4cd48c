' Windows form that, on load, sets its icon and title from resources and opens the Buchdrucken
' help page on F1. The constructor stores the login passed in before building the designer
' controls. A partner service object is created along with the form.
Imports ClientTerminal.Common.Enumeration

Public Class frmPrintBook

    Private clsC As New Schnittstelle.WebService.AppService.Partner.clsPartner
    Private pLogin As Schnittstelle.WebService.AppService.Login.clsLogin


    Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin)
        pLogin = clsL
        ' Dieser Aufruf wird vom Designer benötigt.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub frmPrintBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepareGui()
    End Sub

#Region "private Methods"
    Private Sub PrepareGui()
        Me.Icon = My.Resources.Images.AppconIcon
        Me.Text = My.Resources.Forms.frmPrintBook_Title

    End Sub

    ''' <summary>
    ''' The Helper is built for the Buchdrucken page and not kept, so any effect comes from its
    ''' constructor.
    ''' </summary>
    Private Sub StartHelper()
        Dim clsH As New Standard.Helper(ClientTerminal.Common.Enumeration.HelpPage.Buchdrucken)
    End Sub

    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' http://msdn.microsoft.com/de-de/library/system.windows.forms.keys.aspx
        Select Case e.KeyCode
            ' Only F1 is handled; every other key passes through unchanged.
            Case Keys.F1
                StartHelper()
        End Select
    End Sub
#End Region

End Class
