' Holds a fax-dispatch order as a serializable record of fax number, test flag, PDF details, cost
' and message, and gathers such records in its FaxOrder list. It follows the letter record's
' pattern: the parameterless constructor prepares an empty list, and the long constructor builds a
' separate instance from its arguments and appends it. The constructed object itself therefore
' keeps default values and only wraps that one record.
Namespace AppService.Data
<Serializable()> _
Public Class Faxversand
    Private mFaxOrder As List(Of Faxversand)
    ''' <summary>
    ''' Fax number and test flag start as String.Empty; the file, PDF and message fields start as
    ''' Nothing.
    ''' </summary>
    Private mFaxnummer As String = String.Empty
    Private mTest As String = String.Empty
    Private mFullFile As String
    Private mPdf As String
    ''' <summary>
    ''' Text form of the page count; the long constructor fills it with CStr of an Integer, so 4
    ''' becomes "4".
    ''' </summary>
    Private mPdfPageCounter As String
    Private mPdfCreated As String
    Private mPdfSize As Double
    Private mSendekosten As Double
    Private mMessage As String

#Region "Properties"
    Public Property FaxOrder() As List(Of Faxversand)
        Get
            Return mFaxOrder
        End Get
        Set(ByVal value As List(Of Faxversand))
            mFaxOrder = value
        End Set
    End Property
    Public Property Faxnummer() As String
        Get
            Return mFaxnummer
        End Get
        Set(ByVal value As String)
            mFaxnummer = value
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
    ''' Ensures a list exists so records can be added right away, and gives the nested temp record
    ''' its own empty list.
    ''' </summary>
    Public Sub New()
        FaxOrder = New List(Of Faxversand)
    End Sub
    Public Sub New(ByVal aFaxnummer As String, ByVal aTest As String, ByVal aFullFile As String, ByVal aPdf As String, ByVal aPdfPageCounter As Integer, ByVal aPdfCreated As String, ByVal aPdfSize As Double, ByVal aSendekosten As Double, ByVal aMessage As String)
        ' Values are set on this new instance rather than on Me, so FaxOrder(0) holds the data
        ' while Faxnummer on the outer object stays String.Empty.
        Dim temp As New Faxversand()
        With temp
            .Faxnummer = aFaxnummer
            .Test = aTest
            .FullFile = aFullFile
            .Pdf = aPdf
            .PdfPageCounter = CStr(aPdfPageCounter)
            .PdfCreated = aPdfCreated
            .PdfSize = aPdfSize
            .Sendekosten = aSendekosten
            .Message = aMessage
        End With

        ' Since this constructor skips New(), the field is still Nothing here, so this branch
        ' always runs and the list ends with exactly one entry.
        If FaxOrder Is Nothing Then
            FaxOrder = New List(Of Faxversand)
        End If
        FaxOrder.Add(temp)
    End Sub
#End Region

End Class
End Namespace
