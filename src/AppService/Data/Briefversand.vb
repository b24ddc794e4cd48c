' Holds a letter-dispatch order as a serializable record of paper, envelope, print settings, PDF
' details, cost and message, and collects such records in its own BriefOrder list. The
' parameterless constructor only prepares an empty list. The long constructor builds a second
' instance from its arguments and appends it to that list, so the values end up in the list
' element rather than in the object being constructed. The Serializable attribute lets Serializer
' write the whole object, nested list included, with BinaryFormatter.
Namespace AppService.Data
<Serializable()> _
Public Class Briefversand
    ''' <summary>
    ''' Nested records; the field has no initializer, but each constructor assigns a list, so a
    ''' constructed instance always has one, possibly empty.
    ''' </summary>
    Private mBriefOrder As List(Of Briefversand)
    ''' <summary>
    ''' The six selection fields start as String.Empty, while the file, PDF and message fields below
    ''' start as Nothing, so a check for an unset value must handle both.
    ''' </summary>
    Private mPapier As String = String.Empty
    Private mKuvert As String = String.Empty
    Private mDruckart As String = String.Empty
    Private mRegion As String = String.Empty
    Private mDruckmodus As String = String.Empty
    Private mTest As String = String.Empty
    Private mFullFile As String
    Private mPdf As String
    Private mPdfPageCounter As String
    Private mPdfCreated As String
    Private mPdfSize As Double
    Private mSendekosten As Double
    Private mMessage As String

#Region "Properties"
    Public Property BriefOrder() As List(Of Briefversand)
        Get
            Return mBriefOrder
        End Get
        Set(ByVal value As List(Of Briefversand))
            mBriefOrder = value
        End Set
    End Property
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
    Public Property FullFile() As String
        Get
            Return mFullFile
        End Get
        Set(ByVal value As String)
            mFullFile = value
        End Set
    End Property
    Public Property Pdf() As String
        Get
            Return mPdf
        End Get
        Set(ByVal value As String)
            mPdf = value
        End Set
    End Property
    Public Property PdfPageCounter() As String
        Get
            Return mPdfPageCounter
        End Get
        Set(ByVal value As String)
            mPdfPageCounter = value
        End Set
    End Property
    Public Property PdfCreated() As String
        Get
            Return mPdfCreated
        End Get
        Set(ByVal value As String)
            mPdfCreated = value
        End Set
    End Property
    Public Property PdfSize() As Double
        Get
            Return mPdfSize
        End Get
        Set(ByVal value As Double)
            mPdfSize = value
        End Set
    End Property
    Public Property Sendekosten() As Double
        Get
            Return mSendekosten
        End Get
        Set(ByVal value As Double)
            mSendekosten = value
        End Set
    End Property
    Public Property Message() As String
        Get
            Return mMessage
        End Get
        Set(ByVal value As String)
            mMessage = value
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Gives each instance an empty list so Add can be called at once; the temp record built by the
    ''' long constructor also gets its own empty list this way.
    ''' </summary>
    Public Sub New()
        BriefOrder = New List(Of Briefversand)
    End Sub
    Public Sub New(ByVal aPapier As String, ByVal aKuvert As String, ByVal aDruckart As String, ByVal aRegion As String, ByVal aDruckmodus As String, ByVal aTest As String, ByVal aFullFile As String, ByVal aPdf As String, ByVal aPdfPageCounter As Integer, ByVal aPdfCreated As String, ByVal aPdfSize As Double, ByVal aSendekosten As Double, ByVal aMessage As String)
        ' The argument values go into this separate instance, not into Me; the outer object keeps
        ' its default fields and only carries the record in BriefOrder, so Papier on it reads
        ' String.Empty.
        Dim temp As New Briefversand()
        With temp
            .Papier = aPapier
            .Kuvert = aKuvert
            .Druckart = aDruckart
            .Region = aRegion
            .Druckmodus = aDruckmodus
            .Test = aTest
            .FullFile = aFullFile
            .Pdf = aPdf
            ' Converts the Integer argument to text for the String property; for example 12 pages
            ' is stored as "12".
            .PdfPageCounter = CStr(aPdfPageCounter)
            .PdfCreated = aPdfCreated
            .PdfSize = aPdfSize
            .Sendekosten = aSendekosten
            .Message = aMessage
        End With

        ' This constructor does not call New(), so mBriefOrder is still Nothing here and this
        ' branch always runs, leaving a list with exactly one record.
        If BriefOrder Is Nothing Then
            BriefOrder = New List(Of Briefversand)
        End If
        BriefOrder.Add(temp)
    End Sub
#End Region


End Class
End Namespace
