Imports ClientTerminal.Standard
Namespace Schnittstelle.WebService.AppService.Company
''' <summary>
''' Fetches the customer's bank details from the administration web service with the username and
''' password already stored on a login object. That object must be filled first, as FirstLogin does.
''' </summary>
Public Class clsCompany

#Region "Usercontrols and Klassen Variablen"

    Private clsf As New ClientTerminal.Standard.Funktionen

#End Region

    Public Function GetBankverbindung(ByVal aLogin As Login.clsLogin) As Xml.XmlElement

        Dim lWebServiceAdministration As New WebServiceAdministration.WebServiceAdministration
        lWebServiceAdministration.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Administration)
        Return lWebServiceAdministration.GetBankverbindung(aLogin.Username, aLogin.Password)
    End Function
End Class
End Namespace
