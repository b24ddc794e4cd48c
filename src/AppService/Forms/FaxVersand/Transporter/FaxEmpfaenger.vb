' Holds one fax recipient's number as a string, supplied through the constructor or set later
' through the property.
Namespace AppService.Forms.FaxVersand.Transporter
Public Class FaxEmpfaenger
	Public Property FaxnummerEmpfaenger() As String
		Get
			Return Me.mFaxnummerEmpfaenger
		End Get
		Set(ByVal value As String)
			Me.mFaxnummerEmpfaenger = value
		End Set
	End Property
	Private mFaxnummerEmpfaenger As String

	Public Sub New()

	End Sub
	''' <summary>
	''' Stores the number as given, without validation or trimming.
	''' </summary>
	Public Sub New(ByVal aEditFaxnummer As String)
		Me.mFaxnummerEmpfaenger = aEditFaxnummer
	End Sub
End Class
End Namespace
