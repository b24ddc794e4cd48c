' Stand-in für das Back-End der fünf ASMX-Dienste des Versanddienstleisters (WebServiceBriefpost):
' ein HttpListener auf http://localhost:2842/WebServiceBriefpost/, der die SOAP-Aufrufe des Clients
' beantwortet, GET auf jede .asmx mit 200 quittiert und die Hilfeseiten (Helps/index.aspx) liefert.

Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text
Imports System.Xml

''' <summary>
''' Loads the data file named by the Datendatei app setting (Daten.xml beside the executable if
''' unset), then answers HTTP requests one at a time in an endless loop. A POST to one of the five
''' listed .asmx paths is parsed as SOAP, its operation namespace checked against that service,
''' handed to Dienste.Ausfuehren and wrapped in an element named after the operation plus Response.
''' A GET to those paths gives a short HTML page, Helps/index.aspx looks up a help entry by hlpkey,
''' and other paths give 404. Any exception becomes a 500 SOAP fault; every request is logged to the
''' console.
''' </summary>
Public Module Programm

#Region "Deklarationen"

    Private Const pPraefix As String = "http://localhost:2842/WebServiceBriefpost/"
    Private Const pNsAdministration As String = "http://webservice.example/"
    Private Const pNsTerminal As String = "http://terminal.daltarex.de/"
    Private ReadOnly pDienste As String() = {"WebServiceCustomerInformation", "WebServiceAdministration",
                                             "WebServiceBriefversand", "WebServiceFaxversand", "WebServiceSmsVersand"}

#End Region

#Region "Start"

    Public Function Main() As Integer
        Dim lDatei = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, If(ConfigurationManager.AppSettings("Datendatei"), "Daten.xml"))
        Datenbestand.Laden(lDatei)
        Console.WriteLine("Datenbestand geladen: {0}", lDatei)
        Console.WriteLine("Anwendungsdatei: {0} ({1})", Dienste.Anwendungsdatei(), If(File.Exists(Dienste.Anwendungsdatei()), "vorhanden", "fehlt"))
        Using lListener As New HttpListener
            lListener.Prefixes.Add(pPraefix)
            lListener.Start()
            Console.WriteLine("Lauscht auf {0}WebService/<Dienst>.asmx", pPraefix)
            Do
                Bearbeiten(lListener.GetContext())
            Loop
        End Using
        Return 0
    End Function

#End Region

#Region "Anfragen"

    Private Sub Bearbeiten(ByVal aKontext As HttpListenerContext)
        Dim lAnfrage = aKontext.Request
        Dim lPfad = lAnfrage.Url.AbsolutePath
        Dim lStatus = 200
        Dim lTyp = "text/html; charset=utf-8"
        Dim lInfo = ""
        Dim lText As String
        Try
            Dim lDienst = pDienste.FirstOrDefault(Function(d) lPfad.Equals("/WebServiceBriefpost/WebService/" & d & ".asmx", StringComparison.OrdinalIgnoreCase))
            If lDienst IsNot Nothing AndAlso lAnfrage.HttpMethod = "POST" Then
                lTyp = "text/xml; charset=utf-8"
                lText = SoapBearbeiten(lDienst, lAnfrage, lInfo)
            ElseIf lDienst IsNot Nothing Then
                lText = Seite(lDienst, "<p>Stand-in des Dienstes " & lDienst & " (SOAP 1.1).</p>")
            ElseIf lPfad.Equals("/WebServiceBriefpost/Helps/index.aspx", StringComparison.OrdinalIgnoreCase) Then
                lInfo = lAnfrage.QueryString("hlpkey")
                lText = Hilfeseite(lInfo, lStatus)
            Else
                lStatus = 404
                lText = Seite("Nicht gefunden", "<p>" & SecurityElement.Escape(lPfad) & "</p>")
            End If
        Catch ex As Exception
            lStatus = 500
            lTyp = "text/xml; charset=utf-8"
            lInfo &= " Fehler: " & ex.Message
            lText = Umschlag("<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>")
        End Try
        Dim lBytes = Encoding.UTF8.GetBytes(lText)
        With aKontext.Response
            .StatusCode = lStatus
            .ContentType = lTyp
            .ContentLength64 = lBytes.Length
            .OutputStream.Write(lBytes, 0, lBytes.Length)
            .Close()
        End With
        Console.WriteLine("{0:HH:mm:ss} {1} {2} {3} {4}", Now, lAnfrage.HttpMethod, lPfad, lStatus, lInfo)
    End Sub

    Private Function SoapBearbeiten(ByVal aDienst As String, ByVal aAnfrage As HttpListenerRequest, ByRef aInfo As String) As String
        Dim lDokument As New XmlDocument
        lDokument.Load(aAnfrage.InputStream)
        Dim lBody = lDokument.DocumentElement.ChildNodes.OfType(Of XmlElement).First(Function(e) e.LocalName = "Body")
        Dim lOperation = lBody.ChildNodes.OfType(Of XmlElement).First()
        Dim lNs = If(aDienst = "WebServiceAdministration", pNsAdministration, pNsTerminal)
        aInfo = lOperation.LocalName
        If lOperation.NamespaceURI <> lNs Then Throw New InvalidOperationException("Namespace " & lOperation.NamespaceURI & " passt nicht zu " & aDienst)
        Dim lErgebnis = Dienste.Ausfuehren(aDienst, lOperation.LocalName, New SoapAnfrage(lOperation))
        Dim lName = lOperation.LocalName
        Return Umschlag("<" & lName & "Response xmlns=""" & lNs & """>" &
                        If(lErgebnis Is Nothing, "", "<" & lName & "Result>" & lErgebnis & "</" & lName & "Result>") &
                        "</" & lName & "Response>")
    End Function

    Private Function Umschlag(ByVal aInhalt As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" " &
               "xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><soap:Body>" &
               aInhalt & "</soap:Body></soap:Envelope>"
    End Function

#End Region

#Region "Hilfeseiten"

    Private Function Hilfeseite(ByVal aKey As String, ByRef aStatus As Integer) As String
        Dim lHilfe = Datenbestand.Suchen("Hilfe", "key", If(aKey, "").ToLowerInvariant())
        Dim lNavigation = String.Concat(Datenbestand.Elemente("Hilfe").Select(Function(h) String.Format("<a href=""index.aspx?hlpkey={0}"">{1}</a> ", h.GetAttribute("key"), SecurityElement.Escape(h.GetAttribute("titel")))))
        If lHilfe Is Nothing Then
            aStatus = 404
            Return Seite("Hilfe", "<p>Zu diesem Thema gibt es keine Hilfe.</p><p>" & lNavigation & "</p>")
        End If
        Return Seite("Hilfe: " & lHilfe.GetAttribute("titel"), lHilfe.InnerXml & "<hr/><p>" & lNavigation & "</p>")
    End Function

    Private Function Seite(ByVal aTitel As String, ByVal aInhalt As String) As String
        Dim lTitel = SecurityElement.Escape(aTitel)
        Return "<!DOCTYPE html><html><head><meta charset=""utf-8""/><title>" & lTitel & "</title></head><body style=""font-family:sans-serif""><h1>" &
               lTitel & "</h1>" & aInhalt & "</body></html>"
    End Function

#End Region

End Module

''' <summary>Die Parameter einer SOAP-Operation (Kindelemente nach lokalem Namen).</summary>
Public Class SoapAnfrage

    Private mOperation As XmlElement

    Public Sub New(ByVal aOperation As XmlElement)
        mOperation = aOperation
    End Sub

    Private Function Parameter(ByVal aName As String) As XmlElement
        Return mOperation.ChildNodes.OfType(Of XmlElement).FirstOrDefault(Function(e) e.LocalName = aName)
    End Function

    ''' <summary>Text des Parameters; ein ausgelassener (Nothing) Parameter ergibt "".</summary>
    Public Function Wert(ByVal aName As String) As String
        Dim lParameter = Parameter(aName)
        Return If(lParameter Is Nothing, "", lParameter.InnerText)
    End Function

    ''' <summary>Das erste Element in einem XmlElement-Parameter (z. B. &lt;root&gt; in XmlAdresse).</summary>
    Public Function Element(ByVal aName As String) As XmlElement
        Dim lParameter = Parameter(aName)
        Return If(lParameter Is Nothing, Nothing, lParameter.ChildNodes.OfType(Of XmlElement).FirstOrDefault())
    End Function

End Class
