Imports Microsoft.Office.Interop.Word

Namespace AppService.Office
    Public Class clsWordSerienbrief

#Region "Property"
        Private mFullPathDocFileVorlage As String = String.Empty
        Public Property FullPathDocFileVorlage() As String
            Get
                Return Me.mFullPathDocFileVorlage
            End Get
            Set(ByVal value As String)
                Me.mFullPathDocFileVorlage = value
            End Set
        End Property
        Private mFullPathDocFileReference As String = String.Empty
        Public Property FullPathDocFileReference() As String
            Get
                Return Me.mFullPathDocFileReference
            End Get
            Set(ByVal value As String)
                Me.mFullPathDocFileReference = value
            End Set
        End Property
        Private mReferenceTable As String = String.Empty
        Public Property ReferenceTable() As String
            Get
                Return Me.mReferenceTable
            End Get
            Set(ByVal value As String)
                Me.mReferenceTable = value
            End Set
        End Property

        Private mDestinationPathOfPdf As String = String.Empty
        Public Property DestinationPathOfPdf() As String
            Get
                Return Me.mDestinationPathOfPdf
            End Get
            Set(ByVal value As String)
                Me.mDestinationPathOfPdf = value
            End Set
        End Property
#End Region

#Region "Constructor"
        Public Sub New(ByVal aFullPathDocFileVorlage As String, ByVal aFullPathDocFileReference As String, ByVal aReferenceTable As String)
            FullPathDocFileVorlage = aFullPathDocFileVorlage
            FullPathDocFileReference = aFullPathDocFileReference
            ReferenceTable = aReferenceTable

            DestinationPathOfPdf = String.Empty
        End Sub
#End Region

        Public Function JobCreateDoc2Pdf() As Boolean
            'Intitialize WORD application. 
            Dim wordApp As Microsoft.Office.Interop.Word.Application = New Microsoft.Office.Interop.Word.ApplicationClass

            'initialize doc file file path 
            Dim singleSavePath As String = String.Empty

            'initialize record count 
            Dim currRecord As Integer = 0
            Dim recordCount As Integer = 0
            Dim saveChanges As Integer = 0

            DestinationPathOfPdf = String.Format("{0}\{1}\", Environment.GetFolderPath(Environment.SpecialFolder.Personal), System.Guid.NewGuid.ToString)

            'determine the directory exist or not. 
            If Not IO.Directory.Exists(Me.DestinationPathOfPdf) Then
                IO.Directory.CreateDirectory(Me.DestinationPathOfPdf)
            Else
                'determine all files inside the directory. 
                Dim files As String() = IO.Directory.GetFiles(Me.DestinationPathOfPdf)

                'Delete all the files Inside the Directory from previous work. 
                For Each file As String In files
                    If IO.File.Exists(file) Then
                        IO.File.Delete(file)
                    End If
                Next
            End If

            Try
                'Set the WORD Application to False. do not show to an User. 
                wordApp.Visible = False

                'Declare a Document Object variable. 
                Dim doc As Document = wordApp.Documents.Open(Me.FullPathDocFileVorlage, , False)

                doc.Activate()
                wordApp.Application.Visible = False

                '=== Define Mail Merge object
                Dim docMailMerge As MailMerge = wordApp.ActiveDocument.MailMerge
                docMailMerge.OpenDataSource(FullPathDocFileReference, 0, False, False, True, False, "", "", False, "", "", , String.Format("SELECT * FROM `{0}$`", Replace(ReferenceTable, "`", "")), "", , 1)
                docMailMerge.MainDocumentType = WdMailMergeMainDocType.wdFormLetters '= 0
                docMailMerge.DataSource.FirstRecord = currRecord
                docMailMerge.DataSource.ActiveRecord = currRecord

                '== get record count
                recordCount = docMailMerge.DataSource.RecordCount

                Do While currRecord < recordCount
                    Dim record As Integer = currRecord + 1
                    docMailMerge.DataSource.ActiveRecord = record
                    docMailMerge.SuppressBlankLines = True

                    '=== Just make a try
                    With docMailMerge.DataSource
                        .FirstRecord = record
                        .LastRecord = record

                        'Set the path where you want to save all the files individually. 
                        singleSavePath = DestinationPathOfPdf & currRecord & ".pdf"
                    End With

                    '=== Execute the merge
                    docMailMerge.Execute(False)

                    'Save all the files Individually at the destination from the mail merge. 
                    wordApp.ActiveDocument.SaveAs(singleSavePath, WdSaveFormat.wdFormatPDF)

                    'Close the save Document. 
                    wordApp.ActiveDocument.Close(False)

                    'Go to the next record number. 
                    If currRecord < recordCount Then
                        docMailMerge.DataSource.ActiveRecord = currRecord
                    Else
                        Exit Do
                    End If

                    currRecord = currRecord + 1

                Loop

                docMailMerge = Nothing

                ' Close the Original Document. 
                wordApp.ActiveDocument.Close(saveChanges)
            Finally
                ' Quit the WORD Aplication, also when the merge above fails.
                wordApp.Application.Quit()
            End Try

            Return True
        End Function

    End Class
End Namespace
