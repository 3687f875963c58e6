Imports System.IO

''' <summary>
''' Extras > PlugIn Manager: zeigt die installierten Plugins (PluginConfig.xml), installiert ein Plugin
''' (DLL oder ZIP-Archiv) in seinen Ordner unter PluginManager.PluginPath und entfernt Plugins.
''' </summary>
Public Class ManagePluginForm

    ''' <summary>Liest die installierten Plugins neu ein und listet sie</summary>
    Public Sub ShowPlugins()
        PluginManager.Instance.GetPlugins()
        DataGridView_Plugins.Rows.Clear()
        For Each Plugin As PluginContainer In PluginManager.Instance.plugContainerCollection.Values
            DataGridView_Plugins.Rows.Add(Plugin.Key, Plugin.Name, Plugin.Plugin.GetMenuTitle(), Path.GetDirectoryName(Plugin.Path))
        Next
    End Sub

    ''' <summary>
    ''' Entpackt oder kopiert das gewählte Plugin in einen neuen Ordner unter PluginUnzipPath (MDI_Load
    ''' leert ihn beim Start), prüft es mit IsCompatiblePlugin, kopiert es in seinen Plugin-Ordner und
    ''' schreibt die PluginConfig.xml.
    ''' </summary>
    Private Sub Button_Installieren_Click(sender As Object, e As EventArgs) Handles Button_Installieren.Click
        Dim Manager As PluginManager = PluginManager.Instance
        Using Auswahl As New OpenFileDialog With {.Filter = "Plugins (*.zip, *.dll)|*.zip;*.dll"}
            If Auswahl.ShowDialog() <> DialogResult.OK Then Exit Sub
            Try
                Dim Entpackt As String = Manager.PluginUnzipPath & Guid.NewGuid.ToString("N")
                Directory.CreateDirectory(Entpackt)
                If Path.GetExtension(Auswahl.FileName).ToLower = ".zip" Then
                    Compression.ZipFile.ExtractToDirectory(Auswahl.FileName, Entpackt)
                Else
                    File.Copy(Auswahl.FileName, Path.Combine(Entpackt, Path.GetFileName(Auswahl.FileName)))
                End If
                Dim Plugin As PluginContainer = Manager.IsCompatiblePlugin(Entpackt)
                If Plugin IsNot Nothing Then
                    Dim Ordner As String = Path.GetDirectoryName(Plugin.Path)
                    Directory.CreateDirectory(Ordner)
                    For Each Datei As String In Directory.GetFiles(Entpackt)
                        File.Copy(Datei, Path.Combine(Ordner, Path.GetFileName(Datei)), True)
                    Next
                    Manager.WritePlugin()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "PlugIn Manager: Installieren", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
        ShowPlugins()
    End Sub

    ''' <summary>
    ''' Nimmt das gewählte Plugin aus der PluginConfig.xml und löscht seinen Ordner; ist die DLL noch
    ''' geladen, löscht MDI_Load den nicht mehr eingetragenen Ordner beim nächsten Start.
    ''' </summary>
    Private Sub Button_Entfernen_Click(sender As Object, e As EventArgs) Handles Button_Entfernen.Click
        If DataGridView_Plugins.CurrentRow Is Nothing Then Exit Sub
        Dim Manager As PluginManager = PluginManager.Instance
        Dim Plugin As PluginContainer = Manager.plugContainerCollection(CStr(DataGridView_Plugins.CurrentRow.Cells(0).Value))
        If MessageBox.Show("Plugin """ & Plugin.Name & """ entfernen?", "PlugIn Manager", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Manager.DeletePlugin(Plugin)
        Manager.WritePlugin()
        Try
            Directory.Delete(Path.GetDirectoryName(Plugin.Path), True)
        Catch
        End Try
        ShowPlugins()
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub

End Class
