' Wraps invoice and payment calls to the two SOAP services. Each method creates a fresh proxy,
' sets its URL from the shared helper, forwards the caller's credentials and returns the service's
' reply unchanged. SetZahlungseingang is the only one that reshapes its input, turning the payment
' date into zero-padded year-month-day text.
Namespace Schnittstelle.WebService.AppService.Schrift

Public Class clsSchrift

#Region "Declarations"

    Private clsf As New ClientTerminal.Standard.Funktionen

#End Region

#Region "Functions"
    Public Function DownloadInvoice(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aInvoiceGuid As System.Guid) As Byte()
        Dim objInformation As New ClientTerminal.WebServiceCustomerInformation.WebServiceCustomerInformation
        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Kundeninformation)
        ' Guid.ToString uses the default "D" format, 32 hex digits in hyphenated groups. The PDF
        ' comes back as a byte array.
        Return objInformation.GetInvoicePdf(aLogin.Username, aLogin.Password, aInvoiceGuid.ToString)
    End Function

    Public Function GetInvoiceUeberfaellig(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As XML.XmlElement
        Dim objInformation As New ClientTerminal.WebServiceCustomerInformation.WebServiceCustomerInformation
        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Kundeninformation)
        Return objInformation.GetInvoiceVerzug(aLogin.Username, aLogin.Password)
    End Function

    Public Function GetBestellungNotPaid(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As XML.XmlElement
        Dim objInformation As New ClientTerminal.WebServiceAdministration.WebServiceAdministration
        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Administration)
        Return objInformation.GetBestellungenNichtBezahlt(aLogin.Username, aLogin.Password)
    End Function

    Public Function SetZahlungseingang(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aBankId As Long, ByVal aKontoauszugsnr As Integer, ByVal aSchriftId As String, ByVal aPartnerId As Long, ByVal aZahlungsbetrag As Double, ByVal aZahlungseingangsdatum As Date) As XML.XmlElement
        ' Month and day are padded to two digits, e.g. month 3 becomes "03" while day 12 stays
        ' "12". The year is not padded, and the time of day is dropped.
        Dim bZahlung As String = String.Format("{0}-{1}-{2}", aZahlungseingangsdatum.Year, _
                                               IIf(aZahlungseingangsdatum.Month < 10, String.Format("0{0}", aZahlungseingangsdatum.Month), aZahlungseingangsdatum.Month), _
                                               IIf(aZahlungseingangsdatum.Day < 10, String.Format("0{0}", aZahlungseingangsdatum.Day), aZahlungseingangsdatum.Day))

        Dim objInformation As New ClientTerminal.WebServiceAdministration.WebServiceAdministration

        objInformation.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Administration)
        ' Only the date is reshaped; every other argument is forwarded exactly as received.
        Return objInformation.SetZahlungseingang(aLogin.Username, aLogin.Password, aBankId, aKontoauszugsnr, aSchriftId, aPartnerId, aZahlungsbetrag, bZahlung)
    End Function
#End Region


End Class

End Namespace
