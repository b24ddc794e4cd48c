' Holds the set of mail-merge letters to show as one read-write list property backed by a private
' field, with no logic of its own.
Namespace AppService.Forms.Briefversand.Transporter
''' <summary>
''' Liste aller Serienbriefe, welche gerade angezeigt werden sollen.
''' </summary>
Public Class SerienbriefListe
    Inherits Object

#Region "Constructor"
    Public Sub New()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Stays Nothing until AllSerienbriefe is assigned, because the constructor sets nothing.
    ''' </summary>
    Private mFiles As List(Of Global.ClientTerminal.AppService.Data.Briefversand)
    Property AllSerienbriefe() As List(Of Global.ClientTerminal.AppService.Data.Briefversand)
        Get
            ' Returns the stored list reference itself, so callers that edit it change this
            ' object's list.
            Return mFiles
        End Get
        Set(ByVal value As List(Of Global.ClientTerminal.AppService.Data.Briefversand))
            mFiles = value
        End Set
    End Property
#End Region

End Class
End Namespace
