Namespace Print
Public Class PrintProcessClass

    ''' <summary>
    ''' Übergibt die Datei dem Drucksystem: unter Windows mit dem Shell-Verb "print", sonst mit lp.
    ''' </summary>
    Public Sub PrintFile(ByVal aFile As String)
        Dim lStartInfo As New ProcessStartInfo(aFile)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            lStartInfo = New ProcessStartInfo("lp", String.Format("""{0}""", aFile))
            lStartInfo.UseShellExecute = False
        Else
            lStartInfo.Verb = "print"
            lStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        End If
        Process.Start(lStartInfo)
    End Sub

End Class
End Namespace
