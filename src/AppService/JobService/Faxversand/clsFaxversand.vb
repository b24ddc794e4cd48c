' Builds fax entries for PDF files and reads the fax budget. FillDokumente copies each input's
' file path and Faxnummer into a new entry with page text, last write time, size in kilobytes,
' zero cost and a placeholder message, skipping files without pages. The filled list is published
' through FaxOrder, which Save serializes and the shared Load reads back. GetCurrentBudget takes
' the budget XML from the partner service and picks the FaxOnlineSenden value. ExportDatatable
' gives an empty table whose columns follow the entry fields.
Option Strict On
Option Explicit On

Imports ClientTerminal.Schnittstelle.WebService.AppService

Imports System
Imports System.IO
Imports System.Data

Namespace AppService.JobService.Faxversand
    Public Class clsFaxversand
        ''' <summary>
        ''' Only supplies the default target list of FillDokumente; nothing else in this class reads
        ''' it.
        ''' </summary>
        Private mData As Data.Faxversand = New Data.Faxversand
        Private clsf As New Standard.Funktionen
        Private clsPartner As New Schnittstelle.WebService.AppService.Partner.clsPartner

        Private mLogin As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin

        ''' <summary>
        ''' Nothing in this class assigns it, which is why the methods receive the login as an
        ''' argument.
        ''' </summary>
        Private Property Login() As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin
            Get
                Return mLogin
            End Get
            Set(ByVal value As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin)
                mLogin = value
            End Set
        End Property

        ''' <summary>
        ''' Set by FillDokumente to the same list it returns, so later changes through either
        ''' reference are shared; Save serializes its current value.
        ''' </summary>
        Public Property FaxOrder() As List(Of Data.Faxversand)
            Get
                Return mFaxOrder
            End Get
            Set(ByVal value As List(Of Data.Faxversand))
                mFaxOrder = value
            End Set
        End Property
        Private mFaxOrder As List(Of Data.Faxversand)

        ''' <summary>
        ''' Constant value; no method here checks a budget against it.
        ''' </summary>
        Public ReadOnly Property MinBudget As Integer
            Get
                Return 300
            End Get
        End Property

        ''' <summary>
        ''' Public field behind Printout; Printout and ProcessStart are stored only, and no method
        ''' of this class reads them.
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
        ''' Like the table in clsBriefversand, but with Faxnummer placed after Pdf; all columns are
        ''' String columns and no rows are added.
        ''' </summary>
        Public Function ExportDatatable() As System.Data.DataTable
            Dim table As New System.Data.DataTable

            With table
                .Columns.Add("fullfile")
                .Columns.Add("Pdf")
                .Columns.Add("Faxnummer")
                .Columns.Add("PdfPageCounter")
                .Columns.Add("PdfCreated")
                .Columns.Add("PdfSize")
                .Columns.Add("Sendekosten")
                .Columns.Add("Message")
            End With

            Return table
        End Function

        ''' <summary>
        ''' New entries are appended to aFilesBefore when it is given, otherwise to mData.FaxOrder.
        ''' The chosen list is also stored in FaxOrder and returned. Files with no detected page are
        ''' skipped.
        ''' </summary>
        Public Function FillDokumente(ByVal aFaxOrder As List(Of Data.Faxversand), Optional ByVal aFilesBefore As List(Of Data.Faxversand) = Nothing) As List(Of Data.Faxversand)
            ' Without aFilesBefore, new entries go into whatever list mData.FaxOrder returns.
            Dim theFaxOrder As List(Of Data.Faxversand) = mData.FaxOrder

            If aFilesBefore IsNot Nothing Then theFaxOrder = aFilesBefore

            ' Each input entry supplies FullFile and Faxnummer; the entry added to the list is a
            ' new object.
            For Each eintrag As Data.Faxversand In aFaxOrder
                Dim pageno As Integer = clsf.GetSeitenanzahlOfPdfFile(eintrag.FullFile)
                Dim seitenText As String = String.Empty

                ' A count of 0 or below becomes -1, so a file with 0 pages never reaches the list.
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
                    Dim faxversand As New Data.Faxversand

                    faxversand.FullFile = String.Format("{0}", eintrag.FullFile)
                    faxversand.Pdf = String.Format("{0}", My.Computer.FileSystem.GetFileInfo(eintrag.FullFile).Name)
                    ' The fax number is copied as text, so a Nothing number becomes an empty
                    ' string.
                    faxversand.Faxnummer = String.Format("{0}", eintrag.Faxnummer)
                    faxversand.PdfPageCounter = String.Format("{0}", seitenText)
                    faxversand.PdfCreated = String.Format("{0}", File.GetLastWriteTime(eintrag.FullFile))
                    ' Rounded to three decimals, then formatted and parsed back with the current
                    ' culture: 10,000 bytes give 9.766.
                    faxversand.PdfSize = CType(String.Format("{0}", Math.Round(My.Computer.FileSystem.GetFileInfo(eintrag.FullFile).Length / 1024, 3)), Double)
                    faxversand.Sendekosten = 0D
                    faxversand.Message = String.Format(" -")

                    theFaxOrder.Add(faxversand)
                End If
            Next

            ' Caller, FaxOrder and a given aFilesBefore all end up holding the same list object.
            FaxOrder = theFaxOrder
            Return theFaxOrder
        End Function

        ''' <summary>
        ''' Returns the Budget of the first entry whose KostenstelleEnum is FaxOnlineSenden (2), or 0
        ''' when none matches. Every child must carry KostenstelleEnum, ArtikelBez and Budget, with
        ''' numbers the current culture can parse.
        ''' </summary>
        Public Function GetCurrentBudget(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin) As Double
            ' Returned unchanged when no child matches, for example when the XML has no children.
            Dim result As Double = 0D

            Dim xmlBudget As System.Xml.XmlElement = clsPartner.GetCurrentBudget(aLogin, ClientTerminal.Common.Enumeration.Kostenstelle.FaxOnlineSenden)
            Dim theKostenstelle As String
            Dim theBudget As Double
            Dim theKostenstelleEnum As Integer

            ' Stops at the first match: children with KostenstelleEnum 1, 2, 2 and Budget 40, 90,
            ' 10 return 90.
            For Each xmlnode As System.Xml.XmlNode In xmlBudget.ChildNodes
                theKostenstelleEnum = CType(xmlnode.Attributes.GetNamedItem("KostenstelleEnum").InnerText, Integer)
                theKostenstelle = xmlnode.Attributes.GetNamedItem("ArtikelBez").InnerText
                theBudget = CType(xmlnode.Attributes.GetNamedItem("Budget").InnerText, Double)

                ' Only FaxOnlineSenden is used here, where clsBriefversand uses BriefOnlineSenden.
                If theKostenstelleEnum = Common.Enumeration.Kostenstelle.FaxOnlineSenden Then
                    result = theBudget

                    Exit For
                End If
            Next

            Return result
        End Function

#Region "Serialize/DeSerialize Data.FaxBestellung"
        ''' <summary>
        ''' Writes FaxOrder to the path with Data.Serializer; Load reads it back, but the caller
        ''' must assign the result to FaxOrder.
        ''' </summary>
        Public Sub Save(ByVal aDataPathFullname As String)
            Data.Serializer.Serialize(Of List(Of Data.Faxversand))(aDataPathFullname, Me.FaxOrder)
        End Sub

        Public Shared Function Load(ByVal aDataPathFullname As String) As List(Of Data.Faxversand)
            Return Data.Serializer.DeSerialize(Of List(Of Data.Faxversand))(aDataPathFullname)
        End Function
#End Region
    End Class
End Namespace
