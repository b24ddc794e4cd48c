' Builds display entries for PDF files and reads the budget that applies to them. FillDokumente
' turns input entries into new entries, one for each file that has at least one page, and
' publishes the filled list through BriefOrder. Save serializes BriefOrder with Data.Serializer,
' and the shared Load reads such a list back without needing an instance. GetCurrentBudget takes
' the budget XML from the partner service and picks the BriefOnlineSenden value. ExportDatatable
' supplies an empty table whose column names follow the entry fields.
Option Strict On
Option Explicit On

Imports ClientTerminal.Schnittstelle.WebService.AppService

Imports System
Imports System.IO
Imports System.Data

Namespace AppService.JobService.Briefversand
    Public Class clsBriefversand
        ''' <summary>
        ''' Only used as the default target list of FillDokumente; no other member of this class
        ''' reads it.
        ''' </summary>
        Private mData As Data.Briefversand = New Data.Briefversand
        Private clsf As New Standard.Funktionen
        Private clsPartner As New Schnittstelle.WebService.AppService.Partner.clsPartner

        ''' <summary>
        ''' Never assigned inside this class, so every method that needs a login takes it as a
        ''' parameter instead.
        ''' </summary>
        Private mLogin As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin

        Private Property Login() As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin
            Get
                Return mLogin
            End Get
            Set(ByVal value As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin)
                mLogin = value
            End Set
        End Property

        ''' <summary>
        ''' FillDokumente sets this to the very list it filled, so changes through either reference
        ''' are visible in both; Save writes whatever it holds at that moment.
        ''' </summary>
        Public Property BriefOrder() As List(Of Data.Briefversand)
            Get
                Return mBriefOrder
            End Get
            Set(ByVal value As List(Of Data.Briefversand))
                mBriefOrder = value
            End Set
        End Property
        Private mBriefOrder As List(Of Data.Briefversand)

        ''' <summary>
        ''' Fixed value; no method of this class compares it with GetCurrentBudget.
        ''' </summary>
        Public ReadOnly Property MinBudget As Integer
            Get
                Return 300
            End Get
        End Property

        ''' <summary>
        ''' Public field behind Printout, so writing either one changes the same value; Printout and
        ''' ProcessStart are only stored here and no method of this class reads them.
        ''' </summary>
        Public mPrintout As Boolean = False
        Private mProcessStart As Boolean = False

        Public Property Printout() As Boolean
            Get
                Return mPrintout
            End Get
            Set(ByVal value As Boolean)
                mPrintout = value
            End Set
        End Property

        Public Property ProcessStart() As Boolean
            Get
                Return mProcessStart
            End Get
            Set(ByVal value As Boolean)
                mProcessStart = value
            End Set
        End Property

        ''' <summary>
        ''' Columns are added by name only and so are String columns; the order matches the fields
        ''' FillDokumente sets, and the table is returned without rows.
        ''' </summary>
        Public Function ExportDatatable() As System.Data.DataTable
            Dim table As New System.Data.DataTable

            With table
                .Columns.Add("fullfile")
                .Columns.Add("Pdf")
                .Columns.Add("PdfPageCounter")
                .Columns.Add("PdfCreated")
                .Columns.Add("PdfSize")
                .Columns.Add("Sendekosten")
                .Columns.Add("Message")
            End With

            Return table
        End Function

        ''' <summary>
        ''' New entries are appended to aFilesBefore when it is given, otherwise to
        ''' mData.BriefOrder. The chosen list is also stored in BriefOrder and returned. Files with
        ''' no detected page are skipped.
        ''' </summary>
        Public Function FillDokumente(ByVal aBriefOrder As List(Of Data.Briefversand), Optional ByVal aFilesBefore As List(Of Data.Briefversand) = Nothing) As List(Of Data.Briefversand)
            ' Starts as whatever list mData.BriefOrder returns, so without aFilesBefore the new
            ' entries go into that list.
            Dim theBriefOrder As List(Of Data.Briefversand) = mData.BriefOrder

            If aFilesBefore IsNot Nothing Then theBriefOrder = aFilesBefore

            ' Only FullFile is read from each input entry; a new entry is built rather than the
            ' input object being changed.
            For Each eintrag As Data.Briefversand In aBriefOrder
                Dim pageno As Integer = clsf.GetSeitenanzahlOfPdfFile(eintrag.FullFile)
                Dim seitenText As String = String.Empty

                ' Counts of 1 and above produce text, while 0 or a negative count sets pageno to
                ' -1; for example 0 pages gives -1, and that file is dropped by the check below.
                Select Case pageno
                    Case 1
                        seitenText = String.Format("{0} Seite", pageno)
                    Case Is > 1
                        seitenText = String.Format("{0} Seiten", pageno)
                    Case Else
                        seitenText = String.Format("{0}", "keine Seiten")
                        pageno = -1
                End Select

                If Not pageno.Equals(-1) Then
                    Dim briefversand As New Data.Briefversand

                    briefversand.FullFile = String.Format("{0}", eintrag.FullFile)
                    briefversand.Pdf = String.Format("{0}", My.Computer.FileSystem.GetFileInfo(eintrag.FullFile).Name)
                    briefversand.PdfPageCounter = String.Format("{0}", seitenText)
                    ' Holds the last write time as text in the current culture's format, not the
                    ' creation time.
                    briefversand.PdfCreated = String.Format("{0}", File.GetLastWriteTime(eintrag.FullFile))
                    ' Rounded to three decimals, then formatted and parsed back with the current
                    ' culture: 10,000 bytes give 9.766.
                    briefversand.PdfSize = CType(String.Format("{0}", Math.Round(My.Computer.FileSystem.GetFileInfo(eintrag.FullFile).Length / 1024, 3)), Double)
                    ' Cost starts at zero and the message at " -" for every new entry.
                    briefversand.Sendekosten = 0D
                    briefversand.Message = String.Format(" -")

                    theBriefOrder.Add(briefversand)
                End If
            Next

            ' The returned list, BriefOrder and a given aFilesBefore are one and the same object.
            BriefOrder = theBriefOrder
            Return theBriefOrder
        End Function

        Public Function AllParameterExists() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Returns the Budget of the first entry whose KostenstelleEnum is BriefOnlineSenden (1), or
        ''' 0 when none matches. Every child must carry KostenstelleEnum, ArtikelBez and Budget, with
        ''' numbers the current culture can parse. Otherwise the conversion throws.
        ''' </summary>
        Public Function GetCurrentBudget(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As Double
            ' Stays 0 when the XML has no child matching BriefOnlineSenden, including when it has
            ' no children at all.
            Dim result As Double = 0D

            Dim xmlBudget As System.Xml.XmlElement = clsPartner.GetCurrentBudget(aLogin, ClientTerminal.Common.Enumeration.Kostenstelle.BriefOnlineSenden)
            Dim theKostenstelle As String
            Dim theBudget As Double
            Dim theKostenstelleEnum As Integer

            ' Exit For keeps the first match: children with KostenstelleEnum 2, 1, 1 and Budget
            ' 50, 120, 80 return 120.
            For Each xmlnode As System.Xml.XmlNode In xmlBudget.ChildNodes
                theKostenstelleEnum = CType(xmlnode.Attributes.GetNamedItem("KostenstelleEnum").InnerText, Integer)
                theKostenstelle = xmlnode.Attributes.GetNamedItem("ArtikelBez").InnerText
                theBudget = CType(xmlnode.Attributes.GetNamedItem("Budget").InnerText, Double)

                If theKostenstelleEnum = Common.Enumeration.Kostenstelle.BriefOnlineSenden Then
                    result = theBudget

                    Exit For
                End If
            Next

            Return result
        End Function

#Region "Web.Services Methods"
        ''' <summary>
        ''' Uses its own new partner instance rather than the clsPartner field and passes the
        ''' service's table through unchanged.
        ''' </summary>
        Public Function GetAllParameterOfCustomer(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal KeyParam As Common.Enumeration.SendenParameter) As DataTable
            Dim clsPartner As New ClientTerminal.Schnittstelle.WebService.AppService.Partner.clsPartner
            Dim Ergebnis As DataTable = clsPartner.GetAllParameterOfCustomer(aLogin, KeyParam)
            clsPartner = Nothing

            Return Ergebnis
        End Function

#End Region

#Region "Serialize/DeSerialize Data.BriefBestellung"
        ''' <summary>
        ''' Serializes BriefOrder to the given path; Load is its counterpart, but its result is not
        ''' written back into BriefOrder.
        ''' </summary>
        Public Sub Save(ByVal aDataPathFullname As String)
            Data.Serializer.Serialize(Of List(Of Data.Briefversand))(aDataPathFullname, Me.BriefOrder)
        End Sub

        Public Shared Function Load(ByVal aDataPathFullname As String) As List(Of Data.Briefversand)
            Return Data.Serializer.DeSerialize(Of List(Of Data.Briefversand))(aDataPathFullname)
        End Function
#End Region
    End Class
End Namespace
