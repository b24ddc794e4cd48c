Imports Microsoft.Office.Interop

Namespace AppService.Office
    Public Class clsExcelExport

        ''' <summary>
        ''' Returns False without touching Excel when the table is missing or empty or when an Excel
        ''' process is already running; otherwise it fills a visible workbook and returns True.
        ''' </summary>
        Public Function ExcelExport(ByVal aExportDt As DataTable, Optional ByVal aHeadervalue As List(Of String) = Nothing, Optional ByVal aFormat As List(Of String) = Nothing) As Boolean
            If aExportDt Is Nothing Then
                Return False
            ElseIf aExportDt.Rows.Count <= 0 Then
                Return False
            End If

            '== Validation the execel process 
            Dim clsf As New ClientTerminal.Standard.Funktionen
            If clsf.CheckProcessIsRun(Common.Enumeration.ProcessName.excel) = True Then
                Return False
            End If
            '== End of Validation

            '== Intitialize Excel Application
            Dim excelApp As New Excel.ApplicationClass
            ' Excel is shown at once, so the user watches the sheet being filled and keeps the
            ' open workbook afterwards.
            excelApp.Visible = True

            '== Intitialize Excel Workbook
            Dim excelWorkBook As Excel.Workbook

            '== Add a new Workbook
            excelWorkBook = excelApp.Workbooks.Add

            'If the Workbook has more than one Excelsheet, remove the others
            If excelWorkBook.Worksheets.Count > 1 Then
                For sheetCount = 1 To excelWorkBook.Worksheets.Count - 1
                    Dim currExcelSheet As Excel.Worksheet
                    currExcelSheet = excelWorkBook.Worksheets(sheetCount)
                    currExcelSheet.Delete()
                Next
            End If

            '== Initialize Excel ActivWorksheet
            Dim excelActivWorksheet As Excel.Worksheet

            '== Set the ActivWorksheet
            excelActivWorksheet = excelWorkBook.Worksheets(1)

            '== Set the Focus on this sheet
            excelActivWorksheet.Select()

            '== Rename this Excelsheet Name with current datetime
            excelActivWorksheet.Name = String.Format("{0} {1}-{2}-{3} {4}.{5}", "Report vom", Now.Year, IIf(Now.Month < 10, String.Format("0{0}", Now.Month), Now.Month), IIf(Now.Day < 10, String.Format("0{0}", Now.Day), Now.Day), IIf(Now.Hour < 10, String.Format("0{0}", Now.Hour), Now.Hour), IIf(Now.Minute < 10, String.Format("0{0}", Now.Minute), Now.Minute))

            ' Excel cells are 1-based; row 1 is the header row and data starts in row 2.
            Dim CurrRow As Integer = 1
            Dim CurrCol As Integer = 1
            Dim i, j As Integer

            ' Without explicit headers, the DataTable's column names become the headers in column
            ' order.
            If aHeadervalue Is Nothing Then
                For i = 0 To aExportDt.Columns.Count - 1
                    excelActivWorksheet.Cells(CurrRow, i + 1) = aExportDt.Columns(i).ToString
                    SetExcelHeaderCellFormation(excelActivWorksheet, CurrRow, i + 1)
                Next
            Else
                ' An empty header list writes no header row, yet row 1 is still skipped, so data
                ' still starts in row 2.
                If Not aHeadervalue Is Nothing AndAlso aHeadervalue.Count > 0 Then
                    For Each headvalue As String In aHeadervalue
                        ' Headers are written in list order, however many there are, whatever the
                        ' table's column count.
                        excelActivWorksheet.Cells(CurrRow, CurrCol) = headvalue
                        SetExcelHeaderCellFormation(excelActivWorksheet, CurrRow, CurrCol)
                        CurrCol = CurrCol + 1
                    Next
                    CurrCol = 1
                End If
            End If


            CurrRow = CurrRow + 1

            For Each exportRow As DataRow In aExportDt.Rows
                For j = 0 To aExportDt.Columns.Count - 1
                    ' Cells are filled by column index, keeping the DataTable's column order.
                    excelActivWorksheet.Cells(CurrRow, j + 1) = exportRow(j)
                Next
                CurrRow = CurrRow + 1
            Next

            If Not aFormat Is Nothing Then
                For Each format As String In aFormat
                    Dim formatTeile As Array
                    Dim column As Integer
                    Dim formatstring As String
                    ' Each entry has the form "column;format", for example "3;0.00" sets Excel
                    ' column 3 to number format "0.00"; an entry without ";" or with a non-numeric
                    ' column throws out of this method.
                    formatTeile = format.Split(";")
                    column = Convert.ToInt32(formatTeile(0))
                    formatstring = formatTeile(1)

                    Try
                        ' A number format that Excel rejects is ignored and the next entry is
                        ' applied.
                        excelActivWorksheet.Columns(column).numberformat = formatstring
                    Catch ex As Exception

                    End Try

                Next

                ' Moves the selection back to A1, which happens only when formats were given.
                excelApp.Cells(1, 1).select()

            End If

            ' Widths are fitted after formatting, so they match the formatted text.
            For CurrCol = 1 To aExportDt.Columns.Count
                excelActivWorksheet.Columns(CurrCol).EntireColumn.AutoFit()
            Next

            excelApp.Visible = True

            Return True
        End Function

        Private Function SetExcelHeaderCellFormation(ByRef aExcelWorksheet As Excel.Worksheet, ByVal aCurRow As Integer, ByVal aCurCol As Integer) As Boolean
            With aExcelWorksheet.Cells(aCurRow, aCurCol).Interior
                ' Colour index 40 from the workbook palette with pattern 1 shades the header
                ' cell's background; the function always returns True.
                .ColorIndex = 40
                .Pattern = 1
            End With

            Return True
        End Function

    End Class
End Namespace
