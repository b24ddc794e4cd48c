' Ersatz für Microsoft Excel (Microsoft.Office.Interop.Excel) auf Rechnern ohne Office.
' Statt die Arbeitsmappe anzuzeigen (Visible = True) wird jedes Blatt mit Zellen als
' "<Blattname>.csv" (Trennzeichen ";", wie das deutsche Excel) im Ordner Dokumente gespeichert.

Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Class ApplicationClass

#Region "Felder"
        Private mWorkbooks As Workbooks
        Private mVisible As Boolean
        Friend mAktivesBlatt As Worksheet
#End Region

        Public Sub New()
            mWorkbooks = New Workbooks(Me)
        End Sub

#Region "Property"
        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return mWorkbooks
            End Get
        End Property

        ''' <summary>Die Zellen des aktiven Blatts.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return mAktivesBlatt.Cells
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                ' Setting Visible to True writes each sheet that has cells to a
                ' semicolon-separated CSV file in Documents, overwriting any file of the same
                ' name. Excel would show its window instead.
                If value Then SpeichereCsv()
            End Set
        End Property
#End Region

        ''' <summary>Anzeigen heißt hier: jedes Blatt mit Zellen als CSV-Datei in den Dokumente-Ordner schreiben.</summary>
        Private Sub SpeichereCsv()
            Dim ordner As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Directory.CreateDirectory(ordner)
            For Each mappe As Workbook In mWorkbooks.mMappen
                For Each blatt As Worksheet In mappe.Worksheets.mBlaetter
                    If blatt.mZellen.Count = 0 Then Continue For
                    Dim name As String = blatt.Name
                    For Each c As Char In Path.GetInvalidFileNameChars
                        name = name.Replace(c, "_"c)
                    Next
                    File.WriteAllText(Path.Combine(ordner, name & ".csv"), blatt.AlsCsv, Encoding.UTF8)
                Next
            Next
        End Sub

    End Class

    Public Class Workbooks
        Private mApp As ApplicationClass
        Friend mMappen As New List(Of Workbook)

        Friend Sub New(ByVal aApp As ApplicationClass)
            mApp = aApp
        End Sub

        ''' <summary>Neue Mappe mit drei Blättern wie im deutschen Excel; das erste ist aktiv.</summary>
        Public Function Add(Optional ByVal aTemplate As Object = Nothing) As Workbook
            ' The template argument is ignored, and each new workbook gets three empty sheets.
            ' Excel would base the workbook on the template.
            Dim mappe As New Workbook(mApp)
            mMappen.Add(mappe)
            mappe.Worksheets(1).Select()
            Return mappe
        End Function
    End Class

    Public Class Workbook
        Friend mApp As ApplicationClass
        Private mWorksheets As Sheets

        Friend Sub New(ByVal aApp As ApplicationClass)
            mApp = aApp
            mWorksheets = New Sheets(Me)
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return mWorksheets
            End Get
        End Property
    End Class

    Public Class Sheets
        Friend mBlaetter As New List(Of Worksheet)

        Friend Sub New(ByVal aMappe As Workbook)
            For i As Integer = 1 To 3
                mBlaetter.Add(New Worksheet(aMappe, "Tabelle" & i))
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mBlaetter.Count
            End Get
        End Property

        ''' <summary>Blatt nach Nummer (ab 1) oder Name.</summary>
        Default Public ReadOnly Property Item(ByVal aIndex As Object) As Worksheet
            Get
                ' An unknown sheet name returns Nothing here, whereas Excel raises an error.
                If TypeOf aIndex Is String Then Return mBlaetter.Find(Function(b) String.Equals(b.Name, CStr(aIndex), StringComparison.OrdinalIgnoreCase))
                Return mBlaetter(CInt(aIndex) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet

#Region "Felder"
        Private mMappe As Workbook
        Friend mZellen As New Dictionary(Of (Integer, Integer), Object)   ' (Zeile, Spalte) -> Wert
        Friend mFormate As New Dictionary(Of Integer, Object)             ' Spalte -> Zahlenformat
#End Region

        Friend Sub New(ByVal aMappe As Workbook, ByVal aName As String)
            mMappe = aMappe
            Name = aName
        End Sub

#Region "Property"
        Public Property Name As String

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 0, 0, False)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 0, 0, True)
            End Get
        End Property
#End Region

        Public Sub Delete()
            ' Unlike Excel, no prompt appears and the last sheet can be removed too. If the
            ' removed sheet was active, the active sheet becomes Nothing.
            mMappe.Worksheets.mBlaetter.Remove(Me)
            If mMappe.mApp.mAktivesBlatt Is Me Then mMappe.mApp.mAktivesBlatt = mMappe.Worksheets.mBlaetter.FirstOrDefault
        End Sub

        Public Sub [Select]()
            mMappe.mApp.mAktivesBlatt = Me
        End Sub

        ''' <summary>Alle Zeilen bis zur letzten benutzten, getrennt mit ";", Texte bei Bedarf in Anführungszeichen.</summary>
        Friend Function AlsCsv() As String
            Dim zeilen As Integer = mZellen.Keys.Max(Function(k) k.Item1)
            Dim spalten As Integer = mZellen.Keys.Max(Function(k) k.Item2)
            Dim sb As New StringBuilder
            For z As Integer = 1 To zeilen
                For s As Integer = 1 To spalten
                    If s > 1 Then sb.Append(";")
                    Dim wert As Object = Nothing
                    mZellen.TryGetValue((z, s), wert)
                    Dim text As String
                    If TypeOf wert Is Date AndAlso CDate(wert).TimeOfDay = TimeSpan.Zero Then
                        text = CDate(wert).ToShortDateString
                    Else
                        text = Convert.ToString(wert)
                    End If
                    If text.IndexOfAny((";""" & vbCr & vbLf).ToCharArray) >= 0 Then text = """" & text.Replace("""", """""") & """"
                    sb.Append(text)
                Next
                sb.Append(vbCrLf)
            Next
            Return sb.ToString
        End Function

    End Class

    ''' <summary>Eine Zelle, eine Spalte (Zeile 0) oder alle Zellen bzw. Spalten eines Blatts (Zeile und Spalte 0).</summary>
    Public Class Range

#Region "Felder"
        Private mBlatt As Worksheet
        Private mZeile As Integer
        Private mSpalte As Integer
        Private mNurSpalten As Boolean
#End Region

        Friend Sub New(ByVal aBlatt As Worksheet, ByVal aZeile As Integer, ByVal aSpalte As Integer, ByVal aNurSpalten As Boolean)
            mBlatt = aBlatt
            mZeile = aZeile
            mSpalte = aSpalte
            mNurSpalten = aNurSpalten
        End Sub

#Region "Property"
        ''' <summary>Cells(Zeile, Spalte) liefert die Zelle, Columns(Spalte) die Spalte; Zuweisen setzt den Wert der Zelle.</summary>
        Default Public Property Item(ByVal aZeile As Object, Optional ByVal aSpalte As Object = Nothing) As Object
            Get
                If mNurSpalten Then Return New Range(mBlatt, 0, CInt(aZeile), False)
                Return New Range(mBlatt, CInt(aZeile), CInt(aSpalte), False)
            End Get
            Set(ByVal value As Object)
                CType(Item(aZeile, aSpalte), Range).Value = value
            End Set
        End Property

        Public Property Value As Object
            Get
                Dim wert As Object = Nothing
                mBlatt.mZellen.TryGetValue((mZeile, mSpalte), wert)
                Return wert
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    mBlatt.mZellen.Remove((mZeile, mSpalte))
                Else
                    mBlatt.mZellen((mZeile, mSpalte)) = value
                End If
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                Dim format As Object = Nothing
                mBlatt.mFormate.TryGetValue(mSpalte, format)
                Return format
            End Get
            Set(ByVal value As Object)
                ' The format is stored per sheet column, not per cell, and the CSV output never
                ' uses it. In Excel it formats only this range.
                mBlatt.mFormate(mSpalte) = value
            End Set
        End Property

        ''' <summary>
        ''' Each Range creates its own Interior, so colors set here are discarded instead of filling
        ''' cells as in Excel.
        ''' </summary>
        Public ReadOnly Property Interior As New Interior

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(mBlatt, 0, mSpalte, False)
            End Get
        End Property
#End Region

        ''' <summary>Spaltenbreite gibt es in der CSV-Datei nicht.</summary>
        Public Sub AutoFit()
        End Sub

        Public Sub [Select]()
            ' This activates the whole sheet instead of selecting this range as Excel does.
            mBlatt.Select()
        End Sub

    End Class

    Public Class Interior
        Public Property ColorIndex As Object
        Public Property Pattern As Object
    End Class

End Namespace
