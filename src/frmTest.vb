' Test form that keeps the login object given to its constructor and, on load, puts the PDF image
' on its serial-PDF button.
Imports Microsoft.Office.Interop.Word
Imports ClientTerminal.Standard
Imports ClientTerminal.Common

Public Class frmTest

#Region "Properties"

    Private pLogin As Schnittstelle.WebService.AppService.Login.clsLogin
    Private clsf As New Funktionen

#End Region

#Region "Konstruktor"


    Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin)
        pLogin = clsL

        InitializeComponent()

    End Sub

#End Region


#Region "Button"

    Private Sub mBtnCreateSerialPDF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnCreateSerialPDF.Click

    End Sub

#End Region

    Private Sub frmTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs after InitializeComponent has created the button, so the image can be set on
        ' it here.
        clsf.SetButtonImage(mBtnCreateSerialPDF, Enumeration.ButtonImages.Pdf)
    End Sub
End Class
