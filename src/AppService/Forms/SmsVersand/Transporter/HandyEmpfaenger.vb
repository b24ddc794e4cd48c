' Holds one recipient phone number as a plain string that can be changed after construction. A
' caller can hand an instance to another form and read the number back once that form has written
' into it.
Namespace AppService.Forms.SmsVersand.Transporter

    ''' <summary>
    '''  Handynummer Properties und Klasse
    ''' </summary>
    Public Class HandyEmpfaenger

#Region "Properties"

        Private mHandyEmpfaenger As String

        ''' <summary>
        ''' Handynummer des Empfängers
        ''' </summary>
        Public Property Recipients() As String
            Get
                Return mHandyEmpfaenger
            End Get
            Set(ByVal value As String)
                mHandyEmpfaenger = value
            End Set
        End Property

#End Region


#Region "Konstruktor"

        ''' <summary>
        ''' Leerer Konstruktor
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores the given number as is; Nothing or an empty string is accepted with no check.
        ''' </summary>
        Sub New(ByVal aEditHandynummer As String)
            mHandyEmpfaenger = aEditHandynummer
        End Sub

#End Region

#Region "Methoden"


#End Region

    End Class

End Namespace
