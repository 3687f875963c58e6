Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DockPanel_Standardansicht zeigt die Fenster mit DocumentStyle.DockingWindow (DockingMdi geht unter
    ''' Mono nicht), dabei sind die Dokumente keine MDI-Kindfenster. Wie unter DockingMdi geben MdiChildren
    ''' und ActiveMdiChild des Hauptfensters die Dokumente des DockPanels, so schließen Anmelden, Abmelden
    ''' und Fenster > Alle schließen sie, und Bearbeiten und Datei > Schließen wirken auf das aktive.
    ''' </summary>
    Public Shadows ReadOnly Property MdiChildren As Form()
        Get
            Return DockPanel_Standardansicht.DocumentsToArray().OfType(Of Form)().ToArray()
        End Get
    End Property

    Public Shadows ReadOnly Property ActiveMdiChild As Form
        Get
            Return TryCast(DockPanel_Standardansicht.ActiveDocument, Form)
        End Get
    End Property

    ''' <summary>
    ''' Stellt die mit Fenster > Fenstereinstellungen speichern abgelegte Anordnung wieder her. Ein
    ''' DockPanel lädt sie nur leer, also beim Anmelden, wenn die Fenster der vorigen Sitzung
    ''' geschlossen sind.
    ''' </summary>
    Private Sub Fenstereinstellungen_laden()
        Dim configFile As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "DockPanel.config")
        If File.Exists(configFile) AndAlso DockPanel_Standardansicht.Contents.Count = 0 Then
            DockPanel_Standardansicht.LoadFromXml(configFile, New DeserializeDockContent(AddressOf GetContentFromPersistString))
        End If
    End Sub

End Class
