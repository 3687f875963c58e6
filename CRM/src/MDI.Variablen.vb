' Declares fields for the main MDI form that other code reads and sets, including call IDs, flags,
' a timer, a background worker and saved menu item lists, along with the constructor and disposal.
Imports System.ComponentModel

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private vS2015BlueTheme1 As New WeifenLuo.WinFormsUI.Docking.VS2015BlueTheme

    Public AnnahmeID As Integer = 0
    Public AuflegenID As Integer = 0
    ''' <summary>
    ''' The integer 0 is converted, so the string starts as "0".
    ''' </summary>
    Public CallID As String = 0
    Public CalledID As String = 0
    Public timerflag As Boolean = False
    Public WithEvents tEmail As New System.Windows.Forms.Timer
    Public tEmailflag As Boolean = True
    ''' <summary>
    ''' Holds the text "5" after implicit conversion.
    ''' </summary>
    Dim Email_Intervall As String = 5
    Public WithEvents bgw_email As New BackgroundWorker
    ''' <summary>
    ''' An upper bound of 9999 gives 10000 characters, indexed 0 to 9999.
    ''' </summary>
    Public RechteString(9999) As Char
    Public posten_buchen_click As Boolean = False
    Public Bundesland As Integer = 0
    Public Print_Quittung As Integer = 0
    Public Multimandant As Boolean = False
    Public menulist_NAV_Finanzen_old As New List(Of ToolStripMenuItem)
    Public menulist_NAV_Pferdeverwaltung_old As New List(Of ToolStripMenuItem)
    Public menulist_NAV_Reitstunden_old As New List(Of ToolStripMenuItem)
    Public Loginflag As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being inside Finally, base disposal still runs when components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
