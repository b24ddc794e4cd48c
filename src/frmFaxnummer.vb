' Lets the user edit the recipient fax number of a FaxEmpfaenger passed in by the caller, along
' with a login used to build the SMS service. On load the text box is filled from that object.
' Enter or the save button validates the text and, only if it passes, writes it back into the
' object and closes. Escape and the close button close without writing anything.
Imports ClientTerminal.Common.Enumeration
Imports ClientTerminal.Standard
Imports ClientTerminal.Schnittstelle.WebService.AppService.Login
Imports ClientTerminal.AppService.JobService.Sms
Imports ClientTerminal.AppService.Forms.FaxVersand.Transporter
Imports System.Text.RegularExpressions

Public Class frmFaxnummer

#Region "Private Felder"

    Private clsf As New Funktionen

    Private pLogin As clsLogin

    Private clsSms As New clsSMS(pLogin)

    Private mFax As FaxEmpfaenger

#End Region

#Region "Konstruktor"

    Public Sub New(ByVal clsL As clsLogin, ByVal aFax As FaxEmpfaenger)
        pLogin = clsL
        ' Field initializers run before this body, so the services get the caller's login here.
        clsSms = New clsSMS(pLogin)
        mFax = aFax
        InitializeComponent()
    End Sub

#End Region

#Region "Events"

    Private Sub frmFaxnummer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call PrepareGui()
    End Sub

    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Call StartHelper()
            Case Keys.Enter
                Call SetFaxnummer()
            Case Keys.Escape
                Call Close()
            Case Else
                Exit Sub
        End Select
    End Sub

#End Region

#Region "private Sub's/Functions"

    Private Sub StartHelper()
        Dim hlp As New Helper(HelpPage.Faxsenden)
    End Sub

    Private Sub PrepareGui()
        Icon = My.Resources.Images.PrinorioIcon
        Text = My.Resources.Forms.frmFaxnummer_Title
        mBtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
        mBtnUebernehmen.Text = My.Resources.Forms.Text_Save
        mLblFaxnummer.Text = My.Resources.Forms.Text_Faxnummer

        mTxtFaxnummer.MaxLength = 20
        mTxtFaxnummer.Text = mFax.FaxnummerEmpfaenger

        clsf.SetButtonImage(mBtnSchliessen, ButtonImages.Leave)
        clsf.SetButtonImage(mBtnUebernehmen, ButtonImages.Save)

        clsf.SetControltyp(Controltyp.Pflicht, mTxtFaxnummer, Nothing)
    End Sub

    Private Sub mBtnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSchliessen.Click
        Call Close()
    End Sub

    Private Sub mBtnUebernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnUebernehmen.Click
        Call SetFaxnummer()
    End Sub

    ''' <summary>
    ''' Invalid input keeps the form open and leaves the object unchanged; no message is shown here.
    ''' </summary>
    Private Sub SetFaxnummer()
        If IsFaxnummerOk() Then
            mFax.FaxnummerEmpfaenger = mTxtFaxnummer.Text
            Call Close()
        End If
    End Sub

    Private Function IsFaxnummerOk() As Boolean
        Dim faxnummer As String = mTxtFaxnummer.Text

        ' Empty text, or text under 2 or over 50 characters, fails before the structural checks.
        If String.IsNullOrEmpty(faxnummer) OrElse faxnummer.Length > 50 OrElse faxnummer.Length < 2 Then Return False
        ' The trimmed text must split on single spaces into at least three parts, e.g. "+49 30
        ' 123456", which also guarantees that index 1 exists below.
        If Not Split(Trim(faxnummer), " ").Length > 2 Then Return False
        ' The second part may not start with 0, so "+49 030 123456" fails here.
        If Split(Trim(faxnummer), " ")(1).StartsWith("0") Then Return False
        ' The untrimmed text is tested and must end in a digit: for "+49 30 123456", "+49" and "
        ' 30 " match the prefix group, then "123456" matches the digit tail.
        If Not Regex.IsMatch(faxnummer, "^((\+[0-9]{2,4}( [0-9]+? | ?\([0-9]+?\) ?))|(\(0[0-9 ]+?\) ?)|(0[0-9]+? ?( |-|\/) ?))[0-9]+?[0-9 \/-]*[0-9]$") Then Return False

        Return True
    End Function

#End Region

End Class
