' Lists PDF files in a DataTable with page-count text, last write time, size in kilobytes, zero
' cost and a placeholder message, counting pages itself with a regular expression over the raw
' file text. Print settings such as Papier, Kuvert and Druckmodus are held as string properties
' with public backing fields, and no method here reads them. FillDokumente adds rows either to a
' fresh table from DokumentenDatatable or to a table the caller passes in.
Option Strict On
Option Explicit On

Imports ClientTerminal.Schnittstelle.WebService.AppService

Imports System
Imports System.IO

Imports System.Text.RegularExpressions
Imports System.Data

Namespace AppService.JobService
    Public Class clsDokumente
        ''' <summary>
        ''' Public fields that back the properties below, so callers may set either the field or the
        ''' property.
        ''' </summary>
        Public mPapier As String = String.Empty
        Public mKuvert As String = String.Empty
        Public mDruckart As String = String.Empty
        Public mRegion As String = String.Empty
        Public mDruckmodus As String = String.Empty
        Public mTest As String = String.Empty
        Public mPrintout As Boolean = False
        Public mProcessStart As Boolean = False

        Public Property Papier() As String
            Get
                Return mPapier
            End Get
            Set(ByVal value As String)
                mPapier = value
            End Set
        End Property

        Public Property Kuvert() As String
            Get
                Return mKuvert
            End Get
            Set(ByVal value As String)
                mKuvert = value
            End Set
        End Property

        Public Property Druckart() As String
            Get
                Return mDruckart
            End Get
            Set(ByVal value As String)
                mDruckart = value
            End Set
        End Property

        Public Property Region() As String
            Get
                Return mRegion
            End Get
            Set(ByVal value As String)
                mRegion = value
            End Set
        End Property

        Public Property Druckmodus() As String
            Get
                Return mDruckmodus
            End Get
            Set(ByVal value As String)
                mDruckmodus = value
            End Set
        End Property

        Public Property Test() As String
            Get
                Return mTest
            End Get
            Set(ByVal value As String)
                mTest = value
            End Set
        End Property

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
        ''' Same seven String columns, in the same order, as ExportDatatable in clsBriefversand;
        ''' FillDokumente writes to them by position.
        ''' </summary>
        Public Function DokumentenDatatable() As System.Data.DataTable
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
        ''' A FilesBefore table is used only when it already has rows; an empty one is replaced by a
        ''' fresh table, so rows are never added to a caller's empty table. When it is used, rows go
        ''' straight into the caller's table, which must have at least seven columns in the order
        ''' above.
        ''' </summary>
        Public Function FillDokumente(ByVal theFiles As List(Of String), Optional ByVal FilesBefore As DataTable = Nothing) As DataTable
            Dim table As DataTable = DokumentenDatatable()

            If FilesBefore IsNot Nothing AndAlso FilesBefore.Rows.Count > 0 Then
                table = FilesBefore
            End If

            For Each datei As String In theFiles
                Dim pageno As Integer = GetNoOfPagesPDF(datei)
                Dim seitenText As String = String.Empty

                ' 0 pages, which is what GetNoOfPagesPDF returns when nothing matches, produces
                ' "keine Seiten" and is filtered by the text check below.
                Select Case pageno
                    Case 1
                        seitenText = String.Format("{0} Seite", pageno)
                    Case Is > 1
                        seitenText = String.Format("{0} Seiten", pageno)
                    Case Else
                        seitenText = String.Format("{0}", "keine Seiten")
                End Select

                If Not seitenText.Equals("keine Seiten") Then
                    Dim row As DataRow

                    row = table.NewRow
                    row.Item(0) = String.Format("{0}", datei)
                    row.Item(1) = String.Format("{0}", My.Computer.FileSystem.GetFileInfo(datei).Name)
                    row.Item(2) = String.Format("{0}", seitenText)
                    row.Item(3) = String.Format("{0}", File.GetLastWriteTime(datei))
                    ' Length in kilobytes, rounded to three decimals: a 10,000-byte file gives
                    ' 9.766.
                    row.Item(4) = String.Format("{0}", Math.Round(My.Computer.FileSystem.GetFileInfo(datei).Length / 1024, 3))
                    ' Cost is stored as the text "0".
                    row.Item(5) = String.Format("{0}", 0D)
                    row.Item(6) = String.Format(" -")

                    table.Rows.Add(row)
                End If
            Next

            Return table
        End Function

        ''' <summary>
        ''' Reads the whole file as text and counts each "/Type /Page" that is followed by a
        ''' character other than "s", so page-tree "/Type /Pages" entries are excluded; a file with
        ''' one "/Type /Pages" and three "/Type /Page\n" gives 3. Page dictionaries stored inside
        ''' compressed object streams do not appear as plain text, so they are not counted.
        ''' </summary>
        Public Function GetNoOfPagesPDF(ByVal FullFileName As String) As Integer
            Dim fsPathIn As FileStream = New FileStream(FullFileName, FileMode.Open, FileAccess.Read)
            Dim PdfText As String
            Dim regex As Regex
            Dim seitenTreffer As MatchCollection
            Dim srLines As System.IO.StreamReader

            Dim pagesCount As Integer = 0

            srLines = New StreamReader(fsPathIn)

            PdfText = srLines.ReadToEnd()
            ' Closing the reader also closes the underlying FileStream.
            srLines.Close()

            ' [^s] needs one more character after "/Page", so a match at the very end of the text
            ' is not counted.
            regex = New Regex("/Type\s*/Page[^s]")

            seitenTreffer = regex.Matches(PdfText)
            pagesCount = seitenTreffer.Count

            Return pagesCount
        End Function

        Public Function AllParameterExists() As Boolean
            Return True
        End Function

#Region "Web.Services Methods"
        ''' <summary>
        ''' Creates its own partner instance and returns the service's table as is.
        ''' </summary>
        Public Function GetAllParameterOfCustomer(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin, ByVal KeyParam As Common.Enumeration.SendenParameter) As DataTable
            Dim clsPartner As New ClientTerminal.Schnittstelle.WebService.AppService.Partner.clsPartner
            Dim Ergebnis As DataTable = clsPartner.GetAllParameterOfCustomer(aLogin, KeyParam)
            clsPartner = Nothing

            Return Ergebnis
        End Function

#End Region
    End Class
End Namespace
