Imports System.Xml
Imports ClientTerminal.Standard

Namespace Schnittstelle.WebService.AppService.Login
''' <summary>
''' Authenticates a customer with the customer-information web service and keeps the credentials and
''' resulting flags on the instance for later service calls. Only the first node of the reply is
''' examined.
''' </summary>
Public Class clsLogin

    Private clsf As New ClientTerminal.Standard.Funktionen

    Public Property Username As String
    Public Property Password As String
    Public Property IsAktivkunde As Boolean
    Public Property IsAdminLevel As Integer

    Public Function FirstLogin(ByVal aUsername As String, ByVal aPassword As String) As Boolean
        ' Stored before the call, so other service wrappers can reuse them even after a rejected
        ' login.
        Username = aUsername
        Password = aPassword
        Dim aWebServiceCustomerInformation As New WebServiceCustomerInformation.WebServiceCustomerInformation
        aWebServiceCustomerInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Kundeninformation)
        Dim lxmlDocument As XmlElement = aWebServiceCustomerInformation.CustomerLogin(aUsername, aPassword)
        For Each lXmlNode As Xml.XmlNode In lxmlDocument.ChildNodes
            ' Both credentials must match the reply's attributes exactly, case-sensitive. The
            ' Integer is then tested as a Boolean, nonzero meaning match.
            Dim lIstCustomerOK As Integer = If((Me.Username.Equals(lXmlNode.Attributes.GetNamedItem("username").InnerText) AndAlso Me.Password.Equals(lXmlNode.Attributes.GetNamedItem("passwort").InnerText)), 1, 0)
            If lIstCustomerOK Then
                Me.IsAktivkunde = IIf(lXmlNode.Attributes.GetNamedItem("aktivkunde").InnerText.Equals("1"), True, False)
                Me.IsAdminLevel = CInt(lXmlNode.Attributes.GetNamedItem("isadmin").InnerText)
            Else
                Me.IsAktivkunde = False
                Me.IsAdminLevel = 0
            End If
            'Exit After First Loop
            Exit For
        Next

        ' Only the active flag decides the result. An empty reply leaves it unchanged, which is
        ' False on a fresh instance.
        If Me.IsAktivkunde Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
End Namespace
