' Ersatz für Microsoft Word (Microsoft.Office.Interop.Word) auf Rechnern ohne Office.
' Nur was der Client aufruft: Vorlage (.docx) öffnen, Serienbrief aus einer Excel-Tabelle (.xlsx)
' je Datensatz ausführen und das Ergebnis als PDF speichern.

Namespace Microsoft.Office.Interop.Word

    Public Enum WdSaveFormat
        wdFormatPDF = 17
    End Enum

    Public Enum WdMailMergeMainDocType
        wdFormLetters = 0
    End Enum

    Public Class Application

#Region "Felder"
        Friend mDokumente As New List(Of Document)   ' das letzte ist das aktive Dokument
        Private mDocuments As Documents
#End Region

#Region "Konstruktor"
        Public Sub New()
            mDocuments = New Documents(Me)
        End Sub
#End Region

#Region "Property"
        Public Property Visible As Boolean

        ''' <summary>Versionsnummer wie bei Word 2010; der Client liest die ersten zwei Zeichen.</summary>
        Public ReadOnly Property Build As String
            Get
                ' This is a fixed value, whereas Word reports the build actually installed.
                Return "14.0.4762"
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Documents As Documents
            Get
                Return mDocuments
            End Get
        End Property

        Public ReadOnly Property ActiveDocument As Document
            Get
                If mDokumente.Count = 0 Then Throw New InvalidOperationException("Es ist kein Dokument geöffnet.")
                Return mDokumente(mDokumente.Count - 1)
            End Get
        End Property
#End Region

        Public Sub Quit(Optional ByVal aSaveChanges As Object = Nothing)
            ' aSaveChanges is ignored and open documents are dropped unsaved. Word would save or
            ' prompt depending on that argument.
            mDokumente.Clear()
        End Sub

    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Documents
        Private mApp As Application

        Friend Sub New(ByVal aApp As Application)
            mApp = aApp
        End Sub

        Public Function Open(ByVal aFileName As Object, Optional ByVal aConfirmConversions As Object = Nothing, Optional ByVal aReadOnly As Object = Nothing) As Document
            ' Only paragraph text and merge fields are taken from the file, all in one page entry.
            ' aConfirmConversions and aReadOnly are ignored.
            Dim doc As New Document(mApp, New List(Of List(Of String)) From {OfficeDateien.LiesDocx(CStr(aFileName))})
            mApp.mDokumente.Add(doc)
            Return doc
        End Function
    End Class

    Public Class Document

#Region "Felder"
        Private mApp As Application
        Friend mSeiten As List(Of List(Of String))   ' je Seite die Absätze; Seriendruckfelder als Marke
        Private mMailMerge As MailMerge
#End Region

        Friend Sub New(ByVal aApp As Application, ByVal aSeiten As List(Of List(Of String)))
            mApp = aApp
            mSeiten = aSeiten
            mMailMerge = New MailMerge(Me, aApp)
        End Sub

        Public ReadOnly Property MailMerge As MailMerge
            Get
                Return mMailMerge
            End Get
        End Property

        Public Sub Activate()
            mApp.mDokumente.Remove(Me)
            mApp.mDokumente.Add(Me)
        End Sub

        Public Sub SaveAs(ByVal aFileName As Object, Optional ByVal aFileFormat As Object = Nothing)
            ' Only PDF is supported. An omitted format throws here, whereas Word then saves in its
            ' default document format.
            If aFileFormat Is Nothing OrElse CInt(aFileFormat) <> WdSaveFormat.wdFormatPDF Then
                Throw New NotSupportedException("Der Office-Ersatz speichert nur als PDF (wdFormatPDF).")
            End If
            OfficeDateien.SchreibePdf(CStr(aFileName), mSeiten)
        End Sub

        Public Sub Close(Optional ByVal aSaveChanges As Object = Nothing)
            mApp.mDokumente.Remove(Me)
        End Sub

    End Class

    Public Class MailMerge

#Region "Felder"
        Private mDokument As Document
        Private mApp As Application
        Private mDataSource As New MailMergeDataSource
#End Region

        Friend Sub New(ByVal aDokument As Document, ByVal aApp As Application)
            mDokument = aDokument
            mApp = aApp
        End Sub

#Region "Property"
        Public Property MainDocumentType As WdMailMergeMainDocType
        Public Property SuppressBlankLines As Boolean

        Public ReadOnly Property DataSource As MailMergeDataSource
            Get
                Return mDataSource
            End Get
        End Property
#End Region

        ''' <summary>Liest die Tabelle aus der SQL-Anweisung ("SELECT * FROM `Tabelle$`") aus der .xlsx-Datei.</summary>
        Public Sub OpenDataSource(ByVal aName As String, Optional ByVal aFormat As Object = Nothing, Optional ByVal aConfirmConversions As Object = Nothing,
                                  Optional ByVal aReadOnly As Object = Nothing, Optional ByVal aLinkToSource As Object = Nothing, Optional ByVal aAddToRecentFiles As Object = Nothing,
                                  Optional ByVal aPasswordDocument As Object = Nothing, Optional ByVal aPasswordTemplate As Object = Nothing, Optional ByVal aRevert As Object = Nothing,
                                  Optional ByVal aWritePasswordDocument As Object = Nothing, Optional ByVal aWritePasswordTemplate As Object = Nothing, Optional ByVal aConnection As Object = Nothing,
                                  Optional ByVal aSQLStatement As Object = Nothing, Optional ByVal aSQLStatement1 As Object = Nothing, Optional ByVal aOpenExclusive As Object = Nothing,
                                  Optional ByVal aSubType As Object = Nothing)
            Dim tabelle As String = String.Empty
            Dim m = Text.RegularExpressions.Regex.Match(If(CStr(aSQLStatement), ""), "FROM\s+[`\[]?(.+?)\$?[`\]]?\s*$", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If m.Success Then tabelle = m.Groups(1).Value
            ' Only the sheet named in aSQLStatement is read from the .xlsx file. aConnection and
            ' the other options are ignored.
            mDataSource.mZeilen = OfficeDateien.LiesXlsx(aName, tabelle)
        End Sub

        ''' <summary>Erzeugt ein neues aktives Dokument: je Datensatz von FirstRecord bis LastRecord eine Seite mit eingesetzten Feldern.</summary>
        Public Sub Execute(Optional ByVal aPause As Object = Nothing)
            Dim anzahl As Integer = mDataSource.RecordCount
            Dim erster As Integer = Math.Max(mDataSource.FirstRecord, 1)
            Dim letzter As Integer = If(mDataSource.LastRecord < 1 OrElse mDataSource.LastRecord > anzahl, anzahl, mDataSource.LastRecord)
            Dim seiten As New List(Of List(Of String))

            For datensatz As Integer = erster To letzter
                Dim werte As List(Of String) = mDataSource.mZeilen(datensatz)
                Dim seite As New List(Of String)
                For Each absatz As String In mDokument.mSeiten(0)
                    Dim text As String = OfficeDateien.FeldMuster.Replace(absatz, Function(f) mDataSource.Wert(werte, f.Groups(1).Value))
                    If SuppressBlankLines AndAlso text.Trim.Length = 0 AndAlso absatz.Contains(OfficeDateien.FeldAnfang) Then Continue For
                    seite.Add(text)
                Next
                seiten.Add(seite)
            Next

            ' MainDocumentType is never consulted, so every merge produces form letters, one page
            ' per record. Word would build catalogs, labels or envelopes for those types.
            mApp.mDokumente.Add(New Document(mApp, seiten))
        End Sub

    End Class

    Public Class MailMergeDataSource
        Friend mZeilen As New List(Of List(Of String))   ' Zeile 0 = Feldnamen

        Public Property FirstRecord As Integer = 1
        Public Property LastRecord As Integer = -16      ' wdDefaultLastRecord
        Public Property ActiveRecord As Integer = 1

        Public ReadOnly Property RecordCount As Integer
            Get
                Return Math.Max(mZeilen.Count - 1, 0)
            End Get
        End Property

        ''' <summary>Wert eines Feldes; Word schreibt Leerzeichen im Feldnamen als "_".</summary>
        Friend Function Wert(ByVal aWerte As List(Of String), ByVal aFeldname As String) As String
            For spalte As Integer = 0 To mZeilen(0).Count - 1
                Dim name As String = mZeilen(0)(spalte)
                If String.Equals(name, aFeldname, StringComparison.OrdinalIgnoreCase) OrElse
                   String.Equals(name.Replace(" ", "_"), aFeldname, StringComparison.OrdinalIgnoreCase) Then
                    Return If(spalte < aWerte.Count, aWerte(spalte), String.Empty)
                End If
            Next
            Return String.Empty
        End Function
    End Class

End Namespace
