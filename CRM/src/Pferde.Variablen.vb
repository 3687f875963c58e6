' Holds the per-instance state of the Pferde docking window, including record IDs, a status value,
' a flag, two spare tab controls and public plugin and menu collections; the constructor builds
' the designer controls and Dispose frees them.
Imports System.Data.SqlClient
Imports WeifenLuo.WinFormsUI.Docking
Imports PluginShared

Partial Public Class Pferde
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Wird vom Windows Form-Designer benötigt.

    Dim ID_Kontakt As String = 0
    ''' <summary>
    ''' Integer 0 converts implicitly to the string "0", so these IDs start as "0", not empty.
    ''' </summary>
    Dim ID_Kontakt1 As String = 0
    Dim ID_Boxen As String = 0
    Dim Kontakt_ID As String = 0
    Dim ID_Doku As String = 0
    Dim ID_DMS As String = 0
    ''' <summary>
    ''' Likewise, Status starts as the string "2".
    ''' </summary>
    Dim Status As String = 2
    Dim Kontaktkategorie As Integer = 0
    Dim Stammbaum_laden_sperr_flag As Boolean = False
    Private OrginTabControlHistorie As TabControl = New TabControl
    Private OrginTabControlDaten As TabControl = New TabControl

    Public Print_Quittung As Integer = 0
    Public SB_1 As String = " "
    Public SB_2 As String = " "
    Public menulistold As New List(Of ToolStripMenuItem)
    Public plugContainerCollection As New Dictionary(Of String, PluginContainer)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
