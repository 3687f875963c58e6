Imports System.IO
Imports System.Diagnostics
Imports System.Net

Public Class AutoUpdate
    ''' <summary>
    ''' Reads update.dat from the program's folder on the update server. Its first "|" field is the
    ''' version and its second is passed on. If that version is newer, the method downloads
    ''' AutoUpdate.exe into the temp folder and starts it. Its "|"-joined argument holds the setup
    ''' path, the folder URL, the second field, the marker p and the original command line. The
    ''' method returns True only when the updater was started.
    ''' </summary>
    Public Function CheckEquusCRMUpdate(ByRef CommandLine As String) As Boolean
        Dim p As String = "&**#@!"
        Dim updatefile As String = "update.dat"
        Dim name = System.Reflection.Assembly.GetEntryAssembly().GetName.Name
        Dim baseURL = "https://www.update.example/"
        Dim urlname = baseURL & name & "/"
        Dim path = System.IO.Path.GetTempPath
        CommandLine = Replace(Command(), p, "")
        ' CommandLine always gets the command line with the marker removed. When the marker is
        ' present, a leftover AutoUpdate.exe in the temp folder is deleted, with errors ignored,
        ' and no check is made.
        If InStr(Command(), p) > 0 Then
            Try
                File.Delete(path & "AutoUpdate.exe")
            Catch ex As Exception
            End Try

            Return False
        End If
        Dim bUpdate As Boolean = False
        Try
            Dim client As New WebClient
            Dim sr As StreamReader = New StreamReader(client.OpenRead(urlname & updatefile))

            Dim version As String = sr.ReadToEnd
            sr.Close()
            ' An empty file means no update. A file without a "|" makes vList(1) throw, which ends
            ' in the connection message and False.
            If version = "" Then Return False
            Dim vList() As String = Split(version, "|")
            Dim newVersion = vList(0)
            If IsNewerVersion(newVersion) Then
                Dim URI As String = path & "BrimeroCRMsetup.exe" & "|" & urlname & "|" & vList(1) & "|" & p & "|" & Command()
                client.DownloadFile(baseURL & "AutoUpdate.exe", path & "AutoUpdate.exe")
                Process.Start(path & "AutoUpdate.exe", URI)
                bUpdate = True
            End If

        Catch ex As Exception
            bUpdate = False
            MessageBox.Show("Es gab ein Problem bei der Ausführung zu einem" & Chr(13) & _
            "Update im Internet. Prüfen Sie die Verbindung!" & Chr(13) & ex.Message, _
            "Verbindungsfehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Return bUpdate
    End Function
    ''' <summary>
    ''' Same check as CheckEquusCRMUpdate, but a newer version only shows the UpdateInfo dialog.
    ''' Unlike the other method, any exception, such as an unreachable server, returns True here.
    ''' </summary>
    Public Function AutoUpdateCheck(ByRef CommandLine As String) As Boolean
        Dim p As String = "&**#@!"
        Dim updatefile As String = "update.dat"
        Dim name = System.Reflection.Assembly.GetEntryAssembly().GetName.Name
        Dim baseURL = "https://www.update.example/"
        Dim urlname = baseURL & name & "/"

        Dim path = System.IO.Path.GetTempPath
        CommandLine = Replace(Command(), p, "")
        If InStr(Command(), p) > 0 Then
            Try
                File.Delete(path & "AutoUpdate.exe")
            Catch ex As Exception
            End Try

            Return False
        End If
        Dim bUpdate As Boolean = False
        Try
            Dim client As New WebClient
            Dim sr As StreamReader = New StreamReader(client.OpenRead(urlname & updatefile))

            Dim version As String = sr.ReadToEnd
            sr.Close()
            If version = "" Then Return False
            Dim vList() As String = Split(version, "|")
            Dim newVersion = vList(0)
            If IsNewerVersion(newVersion) Then
                Dim x As New UpdateInfo
                x.ShowDialog()
                bUpdate = True
            End If

        Catch ex As Exception
            bUpdate = True
        End Try
        Return bUpdate
    End Function

    Private Function IsNewerVersion(ByVal newVersion As String) As Boolean
        Dim remoteVersion As Version = Nothing
        Dim currentVersion As Version = Nothing
        ' When both strings parse, they are compared as Version values, so "1.10.0" is newer than
        ' "1.9.0". Otherwise plain string comparison decides, where "10" sorts before "9".
        If Version.TryParse(newVersion, remoteVersion) AndAlso Version.TryParse(Application.ProductVersion, currentVersion) Then
            Return remoteVersion > currentVersion
        End If
        Return newVersion > Application.ProductVersion
    End Function
End Class
