' Dockable form that keeps three string ID fields starting at "0" and builds its controls on
' construction.
Partial Class Termine_Turnier
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Wird vom Windows Form-Designer benötigt.

    Dim ID_Termine As String = CStr(0)
    Dim ID_Kontakt As String = CStr(0)
    Dim Kontakt_ID As String = CStr(0)

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
