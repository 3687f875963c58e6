' The plug-in contract of the program (the program's own code): PluginManager loads each type of
' a plug-in DLL that implements IPlugin, reads its PluginInfoAttribute and shows its view in a
' dialog, a tab or a panel of the window whose form id the plug-in gives.
Public Interface IPlugin
    Sub Initialize()
    Sub SetID(id As Integer)
    Sub SetStartDatum(startDatum As Date)
    Sub SetEndDatum(endDatum As Date)
    Sub SetUserIdentID(userIdentID As String)
    Sub SetUserRights(rights As Char())
    Function GetView() As Control
    Function GetTitle() As String
    Function GetMenuTitle() As String
    Function GetFormID() As Integer
End Interface

' Marks a plug-in type; PluginManager keeps it with the plug-in.
<AttributeUsage(AttributeTargets.Class, AllowMultiple:=False)>
Public Class PluginInfoAttribute
    Inherits Attribute
End Class
