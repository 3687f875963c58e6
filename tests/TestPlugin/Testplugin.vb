''' <summary>
''' Ein Plugin für die Tests des PlugIn Managers: implementiert IPlugin, sein Menüeintrag steht im Menü
''' Plugins (Formular-ID 1), seine Ansicht ist ein Label mit der übergebenen ID.
''' </summary>
<PluginInfo>
Public Class Testplugin
    Implements IPlugin

    Private ID As Integer

    Public Sub Initialize() Implements IPlugin.Initialize
    End Sub

    Public Sub SetID(id As Integer) Implements IPlugin.SetID
        Me.ID = id
    End Sub

    Public Sub SetStartDatum(startDatum As Date) Implements IPlugin.SetStartDatum
    End Sub

    Public Sub SetEndDatum(endDatum As Date) Implements IPlugin.SetEndDatum
    End Sub

    Public Sub SetUserIdentID(userIdentID As String) Implements IPlugin.SetUserIdentID
    End Sub

    Public Sub SetUserRights(rights As Char()) Implements IPlugin.SetUserRights
    End Sub

    Public Function GetView() As Control Implements IPlugin.GetView
        Return New Label With {.Name = "Label_Testplugin", .Text = "Testplugin " & ID}
    End Function

    Public Function GetTitle() As String Implements IPlugin.GetTitle
        Return "Testplugin"
    End Function

    Public Function GetMenuTitle() As String Implements IPlugin.GetMenuTitle
        Return "Testplugin öffnen"
    End Function

    Public Function GetFormID() As Integer Implements IPlugin.GetFormID
        Return 1
    End Function

End Class
