Imports System.IO
Imports System.IO.Compression

''' <summary>
''' PlugIn Manager: das Testplugin (tests/TestPlugin, implementiert IPlugin) wird als ZIP-Archiv in den
''' Plugin-Ordner installiert; sein Eintrag steht im Menü Plugins und öffnet seine Ansicht. Entfernt ist
''' es nicht mehr verfügbar. Der Start lässt den Ordner eines installierten Plugins stehen.
''' </summary>
Public Class PluginTests

    ''' <summary>
    ''' xUnit builds a fresh instance of the class for every test method, so the preparation runs
    ''' again before each test.
    ''' </summary>
    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    <Fact>
    Public Sub Plugin_installieren_im_Menue_oeffnen_und_entfernen()
        Dim Manager As CRM.PluginManager = CRM.PluginManager.Instance
        ' A unique archive in the temp folder, holding only TestPlugin.dll from the test output
        ' folder at its root.
        Dim Archiv As String = Path.Combine(Path.GetTempPath(), "Testplugin_" & Guid.NewGuid.ToString("N") & ".zip")
        ' Disposing the archive finishes writing it before the installer opens it.
        Using Zip As ZipArchive = ZipFile.Open(Archiv, ZipArchiveMode.Create)
            Zip.CreateEntryFromFile(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TestPlugin.dll"), "TestPlugin.dll")
        End Using
        Dim Hauptfenster As CRM.MDI = CRM.My.MyProject.Forms.MDI
        Dim Ordner As String = Nothing
        Try
            Using Verwaltung As New CRM.ManagePluginForm
                ' Filling the grid before Show lets the empty row count confirm that no plugin is
                ' installed yet.
                Verwaltung.ShowPlugins()
                Verwaltung.Show()
                Dim Liste As DataGridView = Verwaltung.DataGridView_Plugins
                Assert.Equal(0, Liste.Rows.Count)

                ' The file dialog is answered with the archive's path through Dialoge.Datei.
                Dialoge.Bedienen(Sub() Verwaltung.Button_Installieren.PerformClick(), Dialoge.Datei(Archiv))
                Assert.Equal("Testplugin", Liste.Rows.Cast(Of DataGridViewRow).Single().Cells(1).Value)
                ' Column 3 holds the plugin's install folder, which must lie below PluginPath.
                Ordner = CStr(Liste.Rows(0).Cells(3).Value)
                Assert.StartsWith(Manager.PluginPath, Ordner)
                Assert.True(File.Exists(Path.Combine(Ordner, "TestPlugin.dll")))
                ' Once installed, the query answers True for 1 and False for 901.
                Assert.True(Manager.Is_Plugin_availlable(1))
                Assert.False(Manager.Is_Plugin_availlable(901))
                ' Der Start (MDI_Load) räumt nur Ordner weg, die nicht eingetragen sind
                Directory.CreateDirectory(Path.Combine(Manager.PluginPath, "unvollständig"))
                Dialoge.Bedienen(Sub() Hauptfenster.Show())
                Assert.True(File.Exists(Path.Combine(Ordner, "TestPlugin.dll")))
                Assert.False(Directory.Exists(Path.Combine(Manager.PluginPath, "unvollständig")))

                ' Das Menü Plugins listet den Eintrag des Plugins; er zeigt die Ansicht des Plugins
                Hauptfenster.PluginsToolStripMenu_plugins.ShowDropDown()
                Hauptfenster.PluginsToolStripMenu_plugins.HideDropDown()
                Dim Eintrag As ToolStripItem = Hauptfenster.PluginsToolStripMenu_plugins.DropDownItems.Cast(Of ToolStripItem).Single()
                Assert.Equal("Testplugin öffnen", Eintrag.Text)
                Dim Ansicht As String = Nothing
                ' Clicking the entry must bring up exactly one window titled "Testplugin". Its
                ' first control shows "Testplugin 0".
                Assert.Equal({"Testplugin"}, Dialoge.Bedienen(Sub() Eintrag.PerformClick(),
                                                              Sub(Fenster)
                                                                  Ansicht = Fenster.Controls(0).Text
                                                                  Fenster.Close()
                                                              End Sub))
                Assert.Equal("Testplugin 0", Ansicht)

                ' A cell of row 0 is made current so Entfernen acts on that plugin.
                Liste.CurrentCell = Liste.Rows(0).Cells(1)
                Dialoge.Bedienen(Sub() Verwaltung.Button_Entfernen.PerformClick(), Dialoge.Knopf("Ja", "Yes"))
                Assert.Equal(0, Liste.Rows.Count)
                Assert.False(Directory.Exists(Ordner))
                Assert.False(Manager.Is_Plugin_availlable(1))
            End Using
        Finally
            ' Removes the main window, the archive, the plugin configuration, the unzip folder and
            ' any remaining install folder, so a later run starts with no plugins.
            Hauptfenster.Dispose()
            File.Delete(Archiv)
            File.Delete(Manager.PluginConfig)
            If Directory.Exists(Manager.PluginUnzipPath) Then Directory.Delete(Manager.PluginUnzipPath, True)
            If Ordner IsNot Nothing AndAlso Directory.Exists(Ordner) Then Directory.Delete(Ordner, True)
        End Try
    End Sub

End Class
