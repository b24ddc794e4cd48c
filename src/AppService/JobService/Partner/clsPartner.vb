' Turns XML replies from the partner web services into DataTables and sends edited budget rows
' back. Each public method makes one service call with the login passed to it, walks the child
' nodes of the returned element and copies named attributes into columns, so a node that lacks any
' expected attribute stops the method with an exception. GetAllBudget and CreateBudget work as a
' pair. The first delivers budgets divided by 100 plus a trailing Summe row marked -1. The second
' skips that marker row and multiplies each positive GrowBudget by 100 before sending it. Amounts
' are parsed in German number format, with a comma as the decimal separator.
Option Explicit On 
Option Strict Off

Imports ClientTerminal.AppService.Data
Imports System.Xml
Imports Microsoft.VisualBasic

Namespace AppService.JobService.Partner
    Public Class clsPartner
        ''' <summary>
        ''' Used here to set web service URLs and to turn a DataTable into XML for CreateBudget.
        ''' </summary>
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

        Public Function GetPartner(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As DataTable
            Dim clsAWPartner As New ClientTerminal.WebServiceAdministration.WebServiceAdministration
            ' The proxy is created per call and gets its URL before the request; the login passed
            ' in supplies user name and password.
            clsAWPartner.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Administration)
            Dim xmlBase As XmlElement = clsAWPartner.GetPartnerCollection(aLogin.Username, aLogin.Password, Nothing)
            ' Datatable Setup
            Dim dt As New DataTable
            ' Columns added without a type are String columns, so every value below is stored as
            ' text.
            With dt.Columns
                .Add("Partnernummer")
                .Add("Kontakt")
                .Add("Strasse")
                .Add("Hausnr")
                .Add("PLZ")
                .Add("Ort")
                .Add("Telefon")
                .Add("Fax")
                .Add("Email")
            End With

            Dim partnernummer As String = String.Empty
            Dim kontakt As String = String.Empty
            Dim strasse As String = String.Empty
            Dim hnr As String = String.Empty
            Dim plz As String = String.Empty
            Dim ort As String = String.Empty
            Dim telefon As String = String.Empty
            Dim fax As String = String.Empty
            Dim email As String = String.Empty
            ' An empty reply gives a table with columns but no rows. GetNamedItem returns Nothing
            ' for a missing attribute, so reading InnerText then throws.
            For Each xmlNode As XmlNode In xmlBase.ChildNodes
                partnernummer = xmlNode.Attributes.GetNamedItem("pnr").InnerText
                kontakt = xmlNode.Attributes.GetNamedItem("kontakt").InnerText
                strasse = xmlNode.Attributes.GetNamedItem("strasse").InnerText
                hnr = xmlNode.Attributes.GetNamedItem("hnr").InnerText
                plz = xmlNode.Attributes.GetNamedItem("plz").InnerText
                ort = xmlNode.Attributes.GetNamedItem("ort").InnerText
                telefon = xmlNode.Attributes.GetNamedItem("telefon").InnerText
                fax = xmlNode.Attributes.GetNamedItem("fax").InnerText
                email = xmlNode.Attributes.GetNamedItem("email").InnerText

                Dim dr As DataRow = dt.NewRow
                dr("Partnernummer") = partnernummer
                dr("Kontakt") = kontakt
                dr("Strasse") = strasse
                dr("Hausnr") = hnr
                dr("PLZ") = plz
                dr("Ort") = ort
                dr("Telefon") = telefon
                dr("Fax") = fax
                dr("Email") = email
                dt.Rows.Add(dr)
            Next
            Return dt
        End Function

        Public Function GetAllBudget(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As DataTable
            Dim xmlBase As XmlElement = clsIPartner.GetCurrentBudget(aLogin, 0)

            Dim drnew As DataRow
            Dim dt As New DataTable
            dt.Columns.Add("KostenstelleEnum")
            dt.Columns.Add("ArtikelBez")
            dt.Columns.Add("CurrentBudget")
            dt.Columns.Add("GrowBudget")
            dt.Columns.Add("NewBudget")
            Dim Kostenstelle As String
            Dim BudgetWert As Double
            Dim kostenstellenEnumID As Integer
            For Each xmlnode As XmlNode In xmlBase.ChildNodes
                ' Under Option Strict Off the attribute text is converted implicitly to Integer,
                ' and non-numeric text throws an InvalidCastException.
                kostenstellenEnumID = xmlnode.Attributes.GetNamedItem("KostenstelleEnum").InnerText
                Kostenstelle = xmlnode.Attributes.GetNamedItem("ArtikelBez").InnerText
                ' The de-DE culture with NumberStyles.Any reads "1.234,56" as 1234.56, with the
                ' dot as a thousands separator and the comma as the decimal point.
                BudgetWert = Double.Parse(xmlnode.Attributes.GetNamedItem("Budget").InnerText, Globalization.NumberStyles.Any, Globalization.CultureInfo.CreateSpecificCulture("de-DE"))
                drnew = dt.NewRow
                drnew("KostenstelleEnum") = kostenstellenEnumID
                drnew("ArtikelBez") = Kostenstelle
                ' The service value is scaled down by 100 and rounded, for example 1234.56 * 0.01
                ' = 12.3456, which becomes 12.35.
                drnew("CurrentBudget") = Math.Round(BudgetWert * 0.01, 2)
                ' GrowBudget starts at 0 and NewBudget equals CurrentBudget; CreateBudget later
                ' sends only rows whose GrowBudget is above 0.
                drnew("GrowBudget") = 0
                drnew("NewBudget") = Math.Round(BudgetWert * 0.01, 2)
                dt.Rows.Add(drnew)
            Next

            'Zählzeilen aufbauen
            drnew = dt.NewRow
            ' The Summe row is marked by KostenstelleEnum -1 and holds only zeros here;
            ' CreateBudget uses the -1 to leave it out.
            drnew("KostenstelleEnum") = -1
            drnew("ArtikelBez") = "Summe"
            drnew("CurrentBudget") = 0
            drnew("GrowBudget") = 0
            drnew("NewBudget") = 0
            dt.Rows.Add(drnew)

            Return dt
        End Function

       
        Public Function CreateBudget(ByVal pLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aBudgetList As DataTable) As DataTable
            'Budget die angepasst werden sollen
            Dim BudgetList As New DataTable
            With BudgetList.Columns
                .Add("KostenstelleEnum")
                .Add("NewBudget")
            End With
            For Each drBudget As DataRow In aBudgetList.Rows
                ' The column is a String column, so the -1 written by GetAllBudget comes back as
                ' "-1"; comparing with the text rather than the number is what makes the skip
                ' match.
                If Not drBudget("KostenstelleEnum").Equals("-1") Then
                    Dim KostenstelleEnum As Integer = drBudget("KostenstelleEnum")
                    ' The text is converted implicitly to Double with the current culture, not the
                    ' de-DE parse used when reading.
                    Dim Growbudget As Double = drBudget("GrowBudget")
                    ' A zero or negative growth value sends nothing for that row, so the list can
                    ' end up empty.
                    If Growbudget > 0 Then
                        Dim drBudgetNew As DataRow = BudgetList.NewRow
                        drBudgetNew("KostenstelleEnum") = KostenstelleEnum
                        ' This reverses the 0.01 scaling of GetAllBudget, so a growth of 12.35 is
                        ' sent as 1235.
                        drBudgetNew("NewBudget") = Math.Round(Growbudget * 100, 2)
                        BudgetList.Rows.Add(drBudgetNew)
                    End If
                End If
            Next

            ' Only rows with positive growth are serialized, under a root element named "root".
            Dim xmlBudget As Xml.XmlElement = clsf.DataTable2XML(BudgetList, "root")
            Dim xmlNewBudgetID As Xml.XmlElement = clsIPartner.CreateBudget(pLogin, xmlBudget)

            Dim dt As New DataTable
            With dt.Columns
                .Add("invoiceguid")
                .Add("invoicenummer")
            End With

            ' At most one row is built, because the loop leaves after the first child node; an
            ' empty reply returns an empty table.
            For Each xmlNode As Xml.XmlNode In xmlNewBudgetID.ChildNodes
                Dim dr As DataRow = dt.NewRow
                dr.Item("invoiceguid") = xmlNode.Attributes.GetNamedItem("invoiceguid").InnerText
                dr.Item("invoicenummer") = xmlNode.Attributes.GetNamedItem("invoicenummer").InnerText
                dt.Rows.Add(dr)
                Exit For
            Next
            Return dt
        End Function

        Public Function GetSchriftverkehr(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal aSchrifttypid As Common.Enumeration.Schrifttyp, ByVal aDatumVon As Date, ByVal aDatumBis As Date) As DataTable

            ' The type and date range go to the service unchanged; any filtering happens there.
            Dim xmlBase As XmlElement = clsIPartner.GetSchriftverkehr(aLogin, aSchrifttypid, aDatumVon, aDatumBis)


            Dim dt As New DataTable
            With dt.Columns
                .Add("sid")
                .Add("schriftverkehrnummer")
                .Add("erstelltam")
                .Add("BetragNetto")
                .Add("BetragMwSt")
                .Add("BetragBrutto")
                .Add("IsPaid")
            End With

            Dim BetragNetto, BetragMwSt, BetragBrutto As Double
            Dim Sid As String
            Dim Schriftverkehrnummer, ErstelltAm As String
            Dim IsPaid As Integer
            For Each xmlNode As XmlNode In xmlBase.ChildNodes
                Sid = xmlNode.Attributes.GetNamedItem("sid").InnerText
                Schriftverkehrnummer = xmlNode.Attributes.GetNamedItem("schriftverkehrnummer").InnerText
                ' XML attribute names are case-sensitive, so this reads "Erstelltam" and not
                ' "erstelltam".
                ErstelltAm = xmlNode.Attributes.GetNamedItem("Erstelltam").InnerText
                ' These amounts are parsed as German-format numbers but are not divided by 100,
                ' unlike the budget values.
                BetragNetto = Double.Parse(xmlNode.Attributes.GetNamedItem("BetragNetto").InnerText, Globalization.NumberStyles.Any, Globalization.CultureInfo.CreateSpecificCulture("de-DE"))
                BetragMwSt = Double.Parse(xmlNode.Attributes.GetNamedItem("BetragMwSt").InnerText, Globalization.NumberStyles.Any, Globalization.CultureInfo.CreateSpecificCulture("de-DE"))
                BetragBrutto = Double.Parse(xmlNode.Attributes.GetNamedItem("BetragBrutto").InnerText, Globalization.NumberStyles.Any, Globalization.CultureInfo.CreateSpecificCulture("de-DE"))
                ' The text is converted implicitly to Integer, so a non-numeric value throws.
                IsPaid = xmlNode.Attributes.GetNamedItem("IsPaid").InnerText

                Dim dr As DataRow = dt.NewRow
                dr("sid") = Sid
                dr("schriftverkehrnummer") = Schriftverkehrnummer
                dr("erstelltam") = ErstelltAm
                ' Rounding to two places, for example 19.999 becomes 20.
                dr("BetragNetto") = Math.Round(BetragNetto, 2)
                dr("BetragMwSt") = Math.Round(BetragMwSt, 2)
                dr("BetragBrutto") = Math.Round(BetragBrutto, 2)
                dr("IsPaid") = IsPaid
                dt.Rows.Add(dr)
            Next
            Return dt
        End Function

    End Class
End Namespace
