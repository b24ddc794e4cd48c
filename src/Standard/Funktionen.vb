Imports System.Net
Imports Microsoft.Win32
Imports System.Xml

Namespace Standard
''' <summary>
''' Collects helper routines used across the client. They build web-service and help URLs for the
''' configured environment, probe Office installations through the registry and COM, convert tables
''' to XML, count PDF pages and style form controls. The only state is the environment read from
''' settings when an instance is created. Every URL method branches on it, so a settings change
''' affects only instances created afterwards. The service wrappers each create their own instance
''' and pass its URL to their proxy before calling.
''' </summary>
Public Class Funktionen

#Region "Kapselung"

    ''' <summary>
    ''' Read from application settings once, at construction. Values other than Produktiv and Test
    ''' make the URL methods return an empty string.
    ''' </summary>
    Private mCurrentApplicationEnvironment As Common.Enumeration.ApplicationEnvironment = My.Settings.ApplicationEnvironment

#End Region

    ''' <summary>
    ''' Maps each member to the matching assembly information. A value outside the enum returns an
    ''' empty string.
    ''' </summary>
    Public Function GetApplicationInfo(ByVal aAppTyp As Common.Enumeration.ApplicationInfo) As String
        Dim lInfo As String = String.Empty

        Select Case aAppTyp
            Case Common.Enumeration.ApplicationInfo.Company
                lInfo = My.Application.Info.CompanyName
            Case Common.Enumeration.ApplicationInfo.Name
                lInfo = My.Application.Info.ProductName
            Case Common.Enumeration.ApplicationInfo.Version
                With My.Application.Info.Version
                    lInfo = String.Format("{0}.{1}.{2}.{3}", .Major, .Minor, .Build, .Revision)
                End With
            Case Common.Enumeration.ApplicationInfo.Copyright
                lInfo = My.Application.Info.Copyright

        End Select

        Return lInfo
    End Function

    ''' <summary>
    ''' Produces one "row" element per DataRow under a parent named ParentNodeName, with each column
    ''' as an attribute. The parent belongs to a new XmlDocument but is not appended to it. An empty
    ''' table yields an empty parent.
    ''' </summary>
    Public Function DataTable2XML(ByVal objTable As DataTable, ByVal ParentNodeName As String) As XmlElement
        Dim lXmlDoc As New XmlDocument
        Dim lXmlParent As XmlElement = lXmlDoc.CreateElement(ParentNodeName)

        For Each objRow As DataRow In objTable.Rows
            Dim lXmlRow As XmlElement = lXmlDoc.CreateElement("row")

            For Each objcol As DataColumn In objTable.Columns
                If Not objRow.IsNull(objcol.ColumnName) Then
                    ' Column names are encoded to legal XML names: a column "Order Id" becomes
                    ' attribute "Order_x0020_Id". Readers need XmlConvert.DecodeName to get the
                    ' original name back.
                    lXmlRow.SetAttribute(XmlConvert.EncodeLocalName(objcol.ColumnName), objRow(objcol.ColumnName).ToString)
                Else
                    ' DBNull becomes an empty attribute, not an omitted one. Every row therefore
                    ' carries every column, and null cannot be told apart from an empty string.
                    lXmlRow.SetAttribute(XmlConvert.EncodeLocalName(objcol.ColumnName), "")
                End If
            Next

            lXmlParent.AppendChild(lXmlRow)
        Next

        Return lXmlParent
    End Function

    ''' <summary>
    ''' Looks for the application's ProgID key under HKEY_CLASSES_ROOT. If the key exists, the
    ''' application counts as installed.
    ''' </summary>
    Public Function OfficeAppInstalled(ByVal nComponent As Common.Enumeration.MSOfficeComponent)
        ' Choose is 1-based, so the zero-based component is shifted by one: MSWord (4) selects
        ' argument 5, "Word.Application".
        Dim appPath As String = Choose((nComponent + 1),
                                       "Access.Application",
                                       "Excel.Application",
                                       "Outlook.Application",
                                       "PowerPoint.Application",
                                       "Word.Application")

        Dim rootKey As RegistryKey = Registry.ClassesRoot

        Dim appKey As RegistryKey = rootKey.OpenSubKey(appPath)
        ' The key is opened only to test that it exists, so it is closed straight away. The
        ' Nothing check still works after Close.
        If appKey IsNot Nothing Then appKey.Close()
        Return appKey IsNot Nothing
    End Function

    ''' <summary>
    ''' Returns the install root for one version number, or an empty string if the key or both
    ''' values are missing. For Office2007 (12) it reads
    ''' SOFTWARE\Microsoft\Office\12.0\Common\InstallRoot under HKEY_LOCAL_MACHINE.
    ''' </summary>
    Private Function OfficeInstallPath(ByVal nVersion As Common.Enumeration.MSOfficeVersion) As String
        Const rootKey As String = "SOFTWARE\Microsoft\Office\"
        Const suffix As String = ".0\Common\InstallRoot"

        Dim subKey As RegistryKey
        Dim asmPath As String = ""

        subKey = Registry.LocalMachine.OpenSubKey(rootKey & CInt(nVersion) & suffix)

        If Not subKey Is Nothing Then
            ' read the Path string
            asmPath = subKey.GetValue("Path", "")

            ' in case it's empty, read the OfficeBin string
            If asmPath.Length = 0 Then asmPath = subKey.GetValue("OfficeBin", "")
            subKey.Close()
        End If

        Return asmPath
    End Function

    ''' <summary>
    ''' Creates a Word instance through COM and reads its Build string, parsing the first two
    ''' characters as the major version. A build "14.0.x" gives 14 and returns Office2010. Majors
    ''' with no member, such as 13 or 15, return Undefined.
    ''' </summary>
    Public Function OfficeAppVersion() As Common.Enumeration.MSOfficeVersion
        Dim objWord As Microsoft.Office.Interop.Word.Application = New Microsoft.Office.Interop.Word.ApplicationClass
        Dim lVersion As String = objWord.Build
        Select Case Convert.ToInt32(lVersion.Substring(0, 2))
            Case Common.Enumeration.MSOfficeVersion.Office2010
                Return Common.Enumeration.MSOfficeVersion.Office2010
            Case Common.Enumeration.MSOfficeVersion.Office2007
                Return Common.Enumeration.MSOfficeVersion.Office2007
            Case Common.Enumeration.MSOfficeVersion.Office2003
                Return Common.Enumeration.MSOfficeVersion.Office2003
            Case Common.Enumeration.MSOfficeVersion.OfficeXP
                Return Common.Enumeration.MSOfficeVersion.OfficeXP
            Case Common.Enumeration.MSOfficeVersion.Office2000
                Return Common.Enumeration.MSOfficeVersion.Office2000
            Case Common.Enumeration.MSOfficeVersion.Office97
                Return Common.Enumeration.MSOfficeVersion.Office97
            Case Common.Enumeration.MSOfficeVersion.Office95
                Return Common.Enumeration.MSOfficeVersion.Office95
            Case Else
                Return Common.Enumeration.MSOfficeVersion.Undefined
        End Select
    End Function
    ''' <summary>
    ''' Tries Office2007 first, then Office2010, and returns the first non-empty install root or an
    ''' empty string.
    ''' </summary>
    Private Function OfficeIsInstalledinPath() As String
        Dim lInstallpath As String = Me.OfficeInstallPath(Common.Enumeration.MSOfficeVersion.Office2007)
        If lInstallpath.Length <= 0 Then
            lInstallpath = Me.OfficeInstallPath(Common.Enumeration.MSOfficeVersion.Office2010)
        End If

        If lInstallpath.Length > 0 Then
        Else
        End If

        Return lInstallpath
    End Function
    ''' <summary>
    ''' Returns the first version whose install root exists. Enum.GetValues orders values by
    ''' unsigned magnitude, so the loop tries 7 up to 14 and Undefined (-1) last, and the oldest
    ''' installed version wins. If none is found, the result is 0, which is not a named member.
    ''' </summary>
    Public Function GetInstallOfficeVersion() As Common.Enumeration.MSOfficeVersion
        Dim lVersion As Common.Enumeration.MSOfficeVersion = 0
        For Each officeVers As Common.Enumeration.MSOfficeVersion In [Enum].GetValues(GetType(Common.Enumeration.MSOfficeVersion))
            Dim lPath As String = Me.OfficeInstallPath(officeVers)
            If lPath.Length > 0 Then
                lVersion = officeVers
                Exit For
            End If
        Next
        Return lVersion
    End Function
    ''' <summary>
    ''' Any failure counts as not reachable, including timeouts, name-resolution errors and HTTP
    ''' error statuses, which GetResponse raises as WebException.
    ''' </summary>
    Public Function ExternalUrlIsAlive(ByVal aUrl As String) As Boolean
        Try
            Dim request As HttpWebRequest = CType(HttpWebRequest.Create(aUrl), HttpWebRequest)
            ' In milliseconds, so the request gives up after 8 seconds.
            request.Timeout = 8000

            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            response.Close()

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Picks the production or local test template for the configured environment and fills {0}
    ''' with the page's query string; Budget appends "?hlpkey=budget". An unknown environment
    ''' returns an empty string.
    ''' </summary>
    Public Function GetWebServiceHelpUrl(ByVal aPagetyp As Common.Enumeration.HelpPage) As String
        Dim lUrl As String = String.Empty
        Dim lUrlTmp As String
        Select Case mCurrentApplicationEnvironment
            Case Common.Enumeration.ApplicationEnvironment.Produktiv
                lUrlTmp = "http://www.clientportal.example/Helps/index.aspx{0}"
                lUrl = Me.SetWebServiceHelpUrl2Link(aPagetyp, lUrlTmp)
            Case Common.Enumeration.ApplicationEnvironment.Test
                lUrlTmp = "http://localhost:2842/WebServiceBriefpost/Helps/index.aspx{0}"
                lUrl = Me.SetWebServiceHelpUrl2Link(aPagetyp, lUrlTmp)
        End Select

        Return lUrl
    End Function

    ''' <summary>
    ''' Undefined and any unmapped value fill {0} with nothing, which leaves the bare template URL.
    ''' </summary>
    Private Function SetWebServiceHelpUrl2Link(ByVal aPagetyp As Common.Enumeration.HelpPage, ByVal aUrlTmp As String) As String
        Dim lUrl As String = String.Empty
        Select Case aPagetyp
            Case Common.Enumeration.HelpPage.Start
                lUrl = String.Format(aUrlTmp, "?hlpkey=index")
            Case Common.Enumeration.HelpPage.Kundendaten
                lUrl = String.Format(aUrlTmp, "?hlpkey=customer")
            Case Common.Enumeration.HelpPage.Briefsenden
                lUrl = String.Format(aUrlTmp, "?hlpkey=briefsenden")
            Case Common.Enumeration.HelpPage.Faxsenden
                lUrl = String.Format(aUrlTmp, "?hlpkey=faxsenden")
            Case Common.Enumeration.HelpPage.Smssenden
                lUrl = String.Format(aUrlTmp, "?hlpkey=smssenden")
            Case Common.Enumeration.HelpPage.Buchdrucken
                lUrl = String.Format(aUrlTmp, "?hlpkey=buchdrucken")
            Case Common.Enumeration.HelpPage.Export
                lUrl = String.Format(aUrlTmp, "?hlpkey=export")
            Case Common.Enumeration.HelpPage.Auftragshistorie
                lUrl = String.Format(aUrlTmp, "?hlpkey=auftragshistorie")
            Case Common.Enumeration.HelpPage.ApplicationDownload
                lUrl = String.Format(aUrlTmp, "?hlpkey=update")
            Case Common.Enumeration.HelpPage.Budget
                lUrl = String.Format(aUrlTmp, "?hlpkey=budget")
            Case Common.Enumeration.HelpPage.Schriftverkehr
                lUrl = String.Format(aUrlTmp, "?hlpkey=schriftverkehr")
            Case Common.Enumeration.HelpPage.Undefined
                lUrl = String.Format(aUrlTmp, String.Empty)
            Case Else
                lUrl = String.Format(aUrlTmp, String.Empty)
        End Select


        Return lUrl
    End Function
    ''' <summary>
    ''' Builds the .asmx endpoint URL for a service in the configured environment. Kundeninformation
    ''' in Produktiv yields the HTTPS template ending in WebServiceCustomerInformation.asmx, while
    ''' Test points at a local host over HTTP. Callers assign the result to a proxy's Url before
    ''' invoking it.
    ''' </summary>
    Public Function SetWebServiceUrl(ByVal aCurrentWebService As Common.Enumeration.WebService) As String
        Dim lUrl As String = String.Empty
        Dim lUrltemp As String
        Select Case mCurrentApplicationEnvironment
            Case Common.Enumeration.ApplicationEnvironment.Produktiv
                lUrltemp = "https://www.clientportal.example/WebService/{0}"
                lUrl = Me.SetWebServiceUrl2Link(aCurrentWebService, lUrltemp)
            Case Common.Enumeration.ApplicationEnvironment.Test
                lUrltemp = "http://localhost:2842/WebServiceBriefpost/WebService/{0}"
                lUrl = Me.SetWebServiceUrl2Link(aCurrentWebService, lUrltemp)
        End Select

        Return lUrl
    End Function

    ''' <summary>
    ''' Unknown services return an empty string instead of a formatted URL.
    ''' </summary>
    Private Function SetWebServiceUrl2Link(ByVal aCurrentWebService As Common.Enumeration.WebService, ByVal aUrlTmp As String) As String
        Select Case aCurrentWebService
            Case Common.Enumeration.WebService.Administration
                Return String.Format(aUrlTmp, "WebServiceAdministration.asmx")
            Case Common.Enumeration.WebService.Kundeninformation
                Return String.Format(aUrlTmp, "WebServiceCustomerInformation.asmx")
            Case Common.Enumeration.WebService.Briefversand
                Return String.Format(aUrlTmp, "WebServiceBriefversand.asmx")
            Case Common.Enumeration.WebService.Faxversand
                Return String.Format(aUrlTmp, "WebServiceFaxversand.asmx")
            Case Common.Enumeration.WebService.SmsVersand
                Return String.Format(aUrlTmp, "WebServiceSmsVersand.asmx")
            Case Common.Enumeration.WebService.Buchdruck
                Return String.Format(aUrlTmp, "WebServiceBuchdruck.asmx")
            Case Else
                Return String.Empty
        End Select
    End Function

    Public Function GetApplicationEnvironment() As Common.Enumeration.ApplicationEnvironment
        Return mCurrentApplicationEnvironment
    End Function

    ''' <summary>
    ''' Counts pages by scanning the raw file text for page objects instead of parsing the PDF
    ''' structure.
    ''' </summary>
    Public Function GetSeitenanzahlOfPdfFile(ByVal FullFileName As String) As Integer
        Dim lCount As Integer = 0
        Dim lStream As New IO.FileStream(FullFileName, IO.FileMode.Open, IO.FileAccess.Read)
        Dim lReader As New IO.StreamReader(lStream)
        ' Closing the reader also closes the underlying FileStream.
        Dim lPdfText As String = lReader.ReadToEnd()
        lReader.Close()
        ' Matches "/Type /Page" with optional whitespace, then requires one character that is not
        ' "s". Page-tree nodes are thereby excluded: "/Type/Page>>" counts, "/Type /Pages" does
        ' not.
        Dim lSeitenRegex As New System.Text.RegularExpressions.Regex("/Type\s*/Page[^s]")
        Dim lTreffer As System.Text.RegularExpressions.MatchCollection
        lTreffer = lSeitenRegex.Matches(lPdfText)
        lCount = lTreffer.Count
        Return lCount
    End Function

    ''' <summary>
    ''' Maps each cost centre to its custom file extension. Unknown values return an empty string.
    ''' </summary>
    Public Function GetFileExtension(ByVal aKostenstellentyp As Common.Enumeration.Kostenstelle) As String
        Select Case aKostenstellentyp
            Case Common.Enumeration.Kostenstelle.BriefOnlineSenden
                Return ".ctmLetter"
            Case Common.Enumeration.Kostenstelle.FaxOnlineSenden
                Return ".ctmFax"
            Case Common.Enumeration.Kostenstelle.SmsOnlineSenden
                Return ".ctmSms"
            Case Common.Enumeration.Kostenstelle.BuchOnlineDrucken
                Return ".ctmBook"
            Case Else
                Return String.Empty
        End Select


    End Function

    ''' <summary>
    ''' Left-aligns the image, sets the height to 32 and assigns the resource image for the member.
    ''' Cancel and unmapped values fall to Case Else and clear the image. A null control is ignored,
    ''' and the result is True in every case.
    ''' </summary>
    Public Function SetButtonImage(ByVal aControl As Button, ByVal aImage As Common.Enumeration.ButtonImages) As Boolean
        If Not aControl Is Nothing Then
            aControl.ImageAlign = ContentAlignment.MiddleLeft
            aControl.Height = 32
            Select Case aImage
                Case Common.Enumeration.ButtonImages.Check
                    aControl.Image = My.Resources.Images.Check
                Case Common.Enumeration.ButtonImages.Leave
                    aControl.Image = My.Resources.Images.Leave
                Case Common.Enumeration.ButtonImages.Add
                    aControl.Image = My.Resources.Images.Add
                Case Common.Enumeration.ButtonImages.Delete
                    aControl.Image = My.Resources.Images.Delete
                Case Common.Enumeration.ButtonImages.Send
                    aControl.Image = My.Resources.Images.Send
                Case Common.Enumeration.ButtonImages.Import
                    aControl.Image = My.Resources.Images.Import
                Case Common.Enumeration.ButtonImages.Export
                    aControl.Image = My.Resources.Images.Export
                Case Common.Enumeration.ButtonImages.Pdf
                    aControl.Image = My.Resources.Images.pdficon
                Case Common.Enumeration.ButtonImages.Refresh
                    aControl.Image = My.Resources.Images.Refresh
                Case Common.Enumeration.ButtonImages.Open
                    aControl.Image = My.Resources.Images.Open
                Case Common.Enumeration.ButtonImages.Save
                    aControl.Image = My.Resources.Images.Save
                Case Common.Enumeration.ButtonImages.Kasse
                    aControl.Image = My.Resources.Images.Kasse
                Case Common.Enumeration.ButtonImages.Setup
                    aControl.Image = My.Resources.Images.Setup
                Case Else
                    aControl.Image = Nothing
            End Select
        End If
        Return True
    End Function
    ''' <summary>
    ''' Marks an input as mandatory or normal by background colour, and its label by text colour.
    ''' Only TextBox and ComboBox get a background; other control types keep theirs, but their label
    ''' is still recoloured. Nothing happens when aControl is Nothing, and True is returned
    ''' regardless.
    ''' </summary>
    Public Function SetControltyp(ByVal aControltyp As Common.Enumeration.Controltyp,
                                  ByVal aControl As Control,
                                  Optional ByVal aControlLabel As Label = Nothing) As Boolean

        If Not aControl Is Nothing Then
            If TypeOf aControl Is TextBox Then
                Dim lControl As TextBox = TryCast(aControl, TextBox)
                If Not lControl Is Nothing Then
                    Select Case aControltyp
                        Case Common.Enumeration.Controltyp.Pflicht
                            lControl.BackColor = Drawing.Color.BurlyWood
                        Case Common.Enumeration.Controltyp.Normal
                            lControl.BackColor = Drawing.Color.White
                    End Select
                End If
            ElseIf TypeOf aControl Is ComboBox Then
                Dim lControl As ComboBox = TryCast(aControl, ComboBox)
                If Not lControl Is Nothing Then
                    Select Case aControltyp
                        Case Common.Enumeration.Controltyp.Pflicht
                            lControl.BackColor = Drawing.Color.BurlyWood
                        Case Common.Enumeration.Controltyp.Normal
                            lControl.BackColor = Drawing.Color.White
                    End Select
                End If
            End If

            If Not aControlLabel Is Nothing Then
                Select Case aControltyp
                    Case Common.Enumeration.Controltyp.Pflicht
                        aControlLabel.ForeColor = Drawing.Color.DarkBlue
                    Case Common.Enumeration.Controltyp.Normal
                        aControlLabel.ForeColor = Drawing.Color.Black
                End Select
            End If

        End If


        Return True
    End Function

    ''' <summary>
    ''' Uses the enum member's name as the process name, so winword checks for a running Word
    ''' process. Returns true when at least one instance exists.
    ''' </summary>
    Public Function CheckProcessIsRun(ByVal aProcessName As Common.Enumeration.ProcessName) As Boolean
        Return (Process.GetProcessesByName(aProcessName.ToString).Length > 0)
    End Function

End Class
End Namespace
