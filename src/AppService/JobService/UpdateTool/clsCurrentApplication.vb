Imports System.Web.Services
Imports System.Xml
Imports System.IO

Namespace AppService.JobService.UpdateTool
    Public Class clsCurrentApplication
        ''' <summary>
        ''' Supplies the username and password checked before each server call and sent with the
        ''' download request.
        ''' </summary>
        Public pLogin As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin
        ''' <summary>
        ''' Helper used to build the administration web service URL and to read the running
        ''' application's version.
        ''' </summary>
        Public clsf As New ClientTerminal.Standard.Funktionen

        Public Sub New(ByVal aLogin As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin)
            pLogin = aLogin
        End Sub

        ''' <summary>
        ''' Get current Appversion from Server
        ''' </summary>
        Public Function GetCurrentApplicationVersion() As String
            ' Gives up only when both username and password are empty; if just one is blank, the
            ' server is still queried.
            If pLogin.Username.Length <= 0 AndAlso pLogin.Password.Length <= 0 Then
                Return String.Empty
            End If

            Dim currAppVersion As String = String.Empty
            Dim wsAdmin As New ClientTerminal.WebServiceAdministration.WebServiceAdministration
            wsAdmin.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Administration)
            Dim currAppInfo As XmlElement = wsAdmin.GetCurrentApplicationVersion()
            If Not currAppInfo Is Nothing Then
                For Each xNode As XmlNode In currAppInfo.ChildNodes
                    ' Takes the "appversion" attribute of the first child node only; an element
                    ' with no children leaves the result empty, which DoUpdateJob treats as no
                    ' update.
                    currAppVersion = xNode.Attributes.GetNamedItem("appversion").Value
                    Exit For
                Next
            End If
            Return currAppVersion
        End Function

        ''' <summary>
        ''' Returns True only when the server reports a version different from the running one, the
        ''' user answers Yes, and the download and install succeed; every other path leaves the
        ''' program untouched and returns False.
        ''' </summary>
        Public Function DoUpdateJob() As Boolean
            Dim isUpdated As Boolean = False
            Dim currServerAppVersion As String = GetCurrentApplicationVersion()
            ' No version from the server offers no update.
            If currServerAppVersion.Length > 0 AndAlso currServerAppVersion.Equals(clsf.GetApplicationInfo(ClientTerminal.Common.Enumeration.ApplicationInfo.Version)) = False Then
                ' The message text receives a line break and the server's version as its two
                ' format arguments.
                Dim userIntention As DialogResult = MessageBox.Show(String.Format(My.Resources.Messages.DownloadCenter_MsgText, Environment.NewLine, currServerAppVersion), _
                    My.Resources.Messages.DownloadCenter_MsgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If userIntention = Windows.Forms.DialogResult.Yes Then
                    isUpdated = DownloadAndInstallNewAppVersion()
                    If isUpdated = True Then
                        MessageBox.Show(String.Format(My.Resources.Messages.ErfolgreichInstalliert_MsgText, Environment.NewLine), My.Resources.Messages.ErfolgreichInstalliert_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)


                        ' Starts the executable at its original path, which now holds the
                        ' downloaded bytes; the timestamped copy of the old program stays on disk.
                        Process.Start(GetExecuteFullname().FullName)

                    End If
                End If
            End If
            Return isUpdated
        End Function

        Public Function DownloadCurrentApplication() As Byte()
            ' Nothing here makes DownloadAndInstallNewAppVersion stop before any file is touched.
            If pLogin.Username.Length <= 0 AndAlso pLogin.Password.Length <= 0 Then
                Return Nothing
            End If

            Dim wsAdmin As New ClientTerminal.WebServiceAdministration.WebServiceAdministration
            wsAdmin.Url = clsf.SetWebServiceUrl(Common.Enumeration.WebService.Administration)
            Return wsAdmin.DownloadCurrentApplicationVersion(pLogin.Username, pLogin.Password)
        End Function

        Private Function DownloadAndInstallNewAppVersion() As Boolean
            Dim isUpdated As Boolean = False
            Dim fInfo As FileInfo = GetExecuteFullname()
            ' The path is kept now because MoveTo below repoints fInfo at the backup name.
            Dim execFilePath As String = fInfo.FullName
            Dim newAppByte As Byte() = DownloadCurrentApplication()
            If newAppByte Is Nothing Then
                Return isUpdated
            End If
            Dim currMonth As Integer = DateTime.Now.Month
            Dim currDay As Integer = DateTime.Now.Day
            Dim currHour As Integer = DateTime.Now.Hour
            Dim currMinute As Integer = DateTime.Now.Minute
            Dim currSecond As Integer = DateTime.Now.Second
            ' Builds the backup name from the executable's name without its extension plus a
            ' fourteen-digit timestamp; each part below 10 gets a leading zero, so month 3 becomes
            ' "03" and second 7 becomes "07".
            Dim tmpFullName As String = String.Format("{0}\{1}{2}{3}{4}{5}{6}{7}{8}", _
                                                      fInfo.DirectoryName, Replace(fInfo.Name, fInfo.Extension, String.Empty), _
                                                      DateTime.Now.Year, _
                                                      IIf(currMonth < 10, String.Format("0{0}", currMonth), currMonth), _
                                                      IIf(currDay < 10, String.Format("0{0}", currDay), currDay), _
                                                      IIf(currHour < 10, String.Format("0{0}", currHour), currHour), _
                                                      IIf(currMinute < 10, String.Format("0{0}", currMinute), currMinute), _
                                                      IIf(currSecond < 10, String.Format("0{0}", currSecond), currSecond), _
                                                      fInfo.Extension)

            ' Clears a leftover file with the same timestamped name, since MoveTo fails when its
            ' target already exists.
            If File.Exists(tmpFullName) = True Then
                File.Delete(tmpFullName)
            End If

            ' Moves the current executable aside, freeing its path for the downloaded program.
            fInfo.MoveTo(tmpFullName)

            If File.Exists(execFilePath) = True Then
                File.Delete(execFilePath)
            End If

            Try
                ' The path was just freed, so Append creates a new file; the whole download is
                ' written in one call.
                Using newApp As New FileStream(execFilePath, FileMode.Append)
                    newApp.Write(newAppByte, 0, newAppByte.Length)
                End Using

                ' Set only after the stream has closed without an IOException; other exception
                ' types leave this method unhandled.
                isUpdated = True
            Catch ioex As IOException
                ' The partial new file goes, so the old program can take its name back.
                File.Delete(execFilePath)
                ' Restores the backup to its original name so the old program is back in place.
                Dim oldFileInfo As FileInfo = New FileInfo(tmpFullName)
                oldFileInfo.MoveTo(execFilePath)
                MsgBox(ioex.ToString)
                isUpdated = False
            End Try

            Return isUpdated
        End Function

        Private Function GetExecuteFullname() As FileInfo
            ' The assembly containing this class is taken as the file to replace and later
            ' restart.
            Return New FileInfo(Reflection.Assembly.GetExecutingAssembly.Location)
        End Function

    End Class
End Namespace
