' Fetches invoice PDFs into a local folder and turns XML replies about overdue invoices and unpaid
' orders into DataTables; it also reports a payment entry to the service. DownloadInvoice first
' clears PDFs older than a day from an Invoices folder beside the assembly, then writes the new
' file under a GUID name. The table builders copy attributes node by node. Depending on the call,
' amounts are either multiplied by 0.01 or parsed in German number format. GetBestellungNotPaid
' builds its display label through GetSchriftBezeichnung and the euro format resource.
Option Explicit On 
Option Strict Off

Imports ClientTerminal.AppService.Data
Imports System.Xml
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Reflection

Namespace AppService.JobService.Schrift
    Public Class clsSchrift
        Private clsf As New ClientTerminal.Standard.Funktionen
        Private clsIPartner As New ClientTerminal.Schnittstelle.WebService.AppService.Partner.clsPartner
        Private clsISchrift As New ClientTerminal.Schnittstelle.WebService.AppService.Schrift.clsSchrift
        Private clsICompany As New ClientTerminal.Schnittstelle.WebService.AppService.Company.clsCompany
        Private mLogin As Schnittstelle.WebService.AppService.Login.clsLogin
        Private Property Login() As Schnittstelle.WebService.AppService.Login.clsLogin
            Get
                Return mLogin
            End Get
            Set(ByVal value As Schnittstelle.WebService.AppService.Login.clsLogin)
                mLogin = value
            End Set
        End Property

        Public Sub New(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin)
            Login = aLogin
        End Sub

        ''' <summary>
        ''' Writes the PDF under a fresh name in an Invoices folder next to the executing assembly
        ''' and returns that full path, or an empty text when the file could not be written.
        ''' </summary>
        Public Function DownloadInvoice(ByVal pLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal InvoiceGuid As Guid) As String
            'EXECUTEdateiname herausfinden
            Dim executeFileInfo As FileInfo = GetExecuteFullname()
            'Daten vom Webservice holen
            Dim invoicePdf = clsISchrift.DownloadInvoice(pLogin, InvoiceGuid)
            'Dateiname und Pfad festlegen
            Dim dirInfo As DirectoryInfo
            ' The result looks like "<assembly folder>\Invoices\<new guid>.pdf"; a fresh GUID per
            ' call keeps a new invoice from landing on an existing file.
            Dim writeFullname As String = String.Format("{0}\{1}{2}", executeFileInfo.DirectoryName & "\Invoices", Guid.NewGuid.ToString, ".pdf")
            If Not Directory.Exists(executeFileInfo.DirectoryName & "\Invoices") Then
                Directory.CreateDirectory(executeFileInfo.DirectoryName & "\Invoices")
            End If
            'Vorher vorhandene Kopien löschen
            dirInfo = New DirectoryInfo(executeFileInfo.DirectoryName & "\Invoices")
            ' Cleanup runs on every download and looks only at .pdf files in the folder.
            For Each oldFile As FileInfo In dirInfo.GetFiles("*.pdf")
                Dim ts As TimeSpan = Now.Subtract(oldFile.CreationTime)
                ' TimeSpan.Days counts whole days since creation, so a file created 23 hours ago
                ' stays and one created 25 hours ago is deleted.
                If ts.Days >= 1 Then
                    ' A copy still open in a viewer stays until a later download.
                    Try
                        File.Delete(oldFile.FullName)
                    Catch exception As IOException
                    End Try
                End If
            Next
            ' Schreiben der Rechnung
            Try
                ' The name is new, so Append creates the file and writes the bytes from the start.
                Using stream As New FileStream(writeFullname, FileMode.Append)
                    'Writing Infos
                    stream.Write(invoicePdf, 0, invoicePdf.Length)
                End Using
            Catch exception As IOException
                ' Only IOException is caught and shown in a message box; other exceptions, such as
                ' missing access rights, propagate to the caller.
                MsgBox(exception.ToString)
                ' No path is handed on for a missing or partial file.
                writeFullname = String.Empty
            End Try
            Return writeFullname
        End Function

        Private Function GetExecuteFullname() As FileInfo
            ' Location refers to the assembly that holds this class, which may be a library rather
            ' than the started program.
            Return New FileInfo(Assembly.GetExecutingAssembly.Location)
        End Function

        Public Function GetInvoiceUeberfaellig(ByVal pLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As DataTable
            Dim xmlBase As XmlElement = clsISchrift.GetInvoiceUeberfaellig(pLogin)

            Dim dt As New DataTable
            With dt.Columns
                .Add("id")
                .Add("schriftverkehrnummer")
                .Add("faelligam")
                .Add("schriftnetto")
                .Add("mwstsatz")
                .Add("schriftbrutto")
            End With

            For Each xmlNode As XmlNode In xmlBase.ChildNodes
                Dim dr As DataRow = dt.NewRow
                ' Vorgaben
                dr("id") = xmlNode.Attributes.GetNamedItem("id").InnerText
                dr("schriftverkehrnummer") = xmlNode.Attributes.GetNamedItem("schriftverkehrnummer").InnerText
                ' The date is built from three separate attributes; DateSerial rolls over values
                ' out of range, so month 13 of one year becomes January of the next.
                dr("faelligam") = DateSerial(CInt(xmlNode.Attributes.GetNamedItem("faelligYear").InnerText), CInt(xmlNode.Attributes.GetNamedItem("faelligMonth").InnerText), CInt(xmlNode.Attributes.GetNamedItem("faelligDay").InnerText))
                ' CDbl uses the current culture, and the value is divided by 100, so "11900"
                ' becomes 119.
                dr("schriftnetto") = CDbl(xmlNode.Attributes.GetNamedItem("schriftnetto").InnerText) * 0.01
                ' The rate is stored as received, with no scaling.
                dr("mwstsatz") = xmlNode.Attributes.GetNamedItem("mwstsatz").InnerText
                dr("schriftbrutto") = CDbl(xmlNode.Attributes.GetNamedItem("schriftbrutto").InnerText) * 0.01
                dt.Rows.Add(dr)
            Next
            Return dt
        End Function

        Public Function GetBestellungNotPaid(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As DataTable
            Dim xmlBase As XmlElement = clsISchrift.GetBestellungNotPaid(aLogin)

            Dim dt As New DataTable
            With dt.Columns
                .Add("partnerid")
                .Add("schriftid")
                .Add("schriftverkehrnummer")
                .Add("schriftsumme")
            End With

            Dim Schriftsumme As Double
            Dim PartnerID As Integer
            Dim SchriftID As String
            Dim Schriftverkehrnummer As String
            For Each xmlNode As XmlNode In xmlBase.ChildNodes
                ' The text is converted implicitly to Integer, so a non-numeric value throws.
                PartnerID = xmlNode.Attributes.GetNamedItem("Partner_id").InnerText
                SchriftID = xmlNode.Attributes.GetNamedItem("id").InnerText
                ' With schriftprog "RE", schriftblock "A" and schriftnummer 42, the label is
                ' "RE-A-00042".
                Schriftverkehrnummer = GetSchriftBezeichnung(xmlNode.Attributes.GetNamedItem("schriftprog").InnerText, xmlNode.Attributes.GetNamedItem("schriftblock").InnerText, CLng(xmlNode.Attributes.GetNamedItem("schriftnummer").InnerText))
                ' This is parsed in German number format but, unlike GetInvoiceUeberfaellig, not
                ' divided by 100.
                Schriftsumme = Double.Parse(xmlNode.Attributes.GetNamedItem("schriftsumme").InnerText, Globalization.NumberStyles.Any, Globalization.CultureInfo.CreateSpecificCulture("de-DE"))

                Dim dr As DataRow = dt.NewRow
                dr("partnerid") = PartnerID
                dr("schriftid") = SchriftID
                ' The display text joins the label and the amount formatted by the Text_Euroformat
                ' resource; schriftsumme keeps the plain number alongside it.
                dr("schriftverkehrnummer") = String.Format("{0} - {1}", Schriftverkehrnummer, String.Format(My.Resources.Forms.Text_Euroformat, Schriftsumme))
                dr("schriftsumme") = Schriftsumme
                dt.Rows.Add(dr)
            Next
            Return dt
        End Function


        Private Function GetSchriftBezeichnung(ByVal aSchriftprog As String, ByVal aSchriftblock As String, ByVal aSchriftnummer As Long) As String
            Dim strSchrift As String = String.Format("{0}-{1}-", aSchriftprog, aSchriftblock)

            Dim strSchriftnummer As String = aSchriftnummer.ToString
            ' The number is left-padded with zeros to five characters, so 42 becomes "00042",
            ' while 123456 stays unchanged because it is already longer.
            While strSchriftnummer.Length < 5
                strSchriftnummer = String.Format("0{0}", strSchriftnummer)
            End While
            Return String.Format("{0}{1}", strSchrift, strSchriftnummer)
        End Function

        Public Function SetZahlungseingang(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aBankId As Long, ByVal aKontoauszugsnr As Integer, ByVal aSchriftId As String, ByVal aPartnerId As Long, ByVal aZahlungsbetrag As Double, ByVal aZahlungseingangsdatum As Date) As Boolean


            Dim xmlBase As XmlElement = clsISchrift.SetZahlungseingang(aLogin, aBankId, aKontoauszugsnr, aSchriftId, aPartnerId, aZahlungsbetrag, aZahlungseingangsdatum)
            ' Success means only that the service returned an element; its content is not
            ' inspected.
            Return xmlBase IsNot Nothing

        End Function

    End Class
End Namespace
