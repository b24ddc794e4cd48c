Namespace Standard
''' <summary>
''' Creating an instance opens the help window for a page at once; construction is the whole action.
''' The Start page opens nothing, and every other value, Undefined included, shows a non-modal help
''' form.
''' </summary>
Public Class Helper

#Region "Usercontrols and Klassen Variablen"

    Private mHelpEnum As ClientTerminal.Common.Enumeration.HelpPage

#End Region

    Sub New(ByVal aHelpEnum As ClientTerminal.Common.Enumeration.HelpPage)
        'Kapselung 
        Me.mHelpEnum = aHelpEnum

        'Starten des Helper Fensters
        Me.StartHelperPage()
    End Sub
    Private Sub StartHelperPage()
        If Not mHelpEnum = ClientTerminal.Common.Enumeration.HelpPage.Start Then
            Dim lHelper As New frmHelper(mHelpEnum)
            lHelper.Show()
        End If
    End Sub

End Class
End Namespace
