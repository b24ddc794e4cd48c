Imports ClientTerminal.Standard
Namespace Schnittstelle.WebService.AppService.Company
Public Class clsCompany

#Region "Usercontrols and Klassen Variablen"

    Private clsf As New ClientTerminal.Standard.Funktionen

#End Region

    Public Function GetBankverbindung(ByVal aLogin As Login.clsLogin) As Xml.XmlElement

        Dim aWebServiceAdministration As New WebServiceAdministration.WebServiceAdministration
        aWebServiceAdministration.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Administration)
        Dim lxlmDocument As Xml.XmlElement = aWebServiceAdministration.GetBankverbindung(aLogin.Username, aLogin.Password)

        Return lxlmDocument
    End Function
End Class
End Namespace
