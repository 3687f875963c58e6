' Holds the form-level state of a dockable window derived from DockContent and frees its designer
' components on disposal. The ID fields are strings set from numeric literals, so they start as
' "0" and Status starts as "2".
Partial Public Class Pferde_neu_anlegen
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Wird vom Windows Form-Designer benötigt.

    Dim ID_Kontakt As String = 0
    Dim ID_Kontakt1 As String = 0
    Dim ID_Boxen As String = 0
    Dim Kontakt_ID As String = 0
    Dim ID_Doku As String = 0
    Dim ID_DMS As String = 0
    Dim Status As String = 2
    Dim Kontaktkategorie As Integer = 0

    Dim Stammbaum_laden_sperr_flag As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, and the Finally still runs the
            ' base cleanup if this throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
