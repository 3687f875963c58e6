' Holds the designer-declared controls and the private state of a dockable form for editing user
' rights. The checkboxes fall into areas such as invoices, articles, navigation and general
' functions. A 10000-element rights array, database objects and a connection string are declared
' at class level, so their values persist between event-handler calls.
Imports System
Imports MySql.Data.MySqlClient
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EquusUser
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause receive this control's events, and Friend
    ''' makes the control reachable from the rest of the assembly.
    ''' </summary>
    Friend WithEvents CheckBox_Rechte_Finanzen_Rechnung_anzeigen As CheckBox
    Friend WithEvents CheckBox_Rechte_Finanzen_Rechnun_drucken As CheckBox
    Friend WithEvents CheckBox_Rechte_Finanzen_Rechnung_stornieren As CheckBox
    Friend WithEvents CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal As CheckBox
    Friend WithEvents CheckBox_Rechte_Finanzen_Rechnung_Liste_offene As CheckBox
    Friend WithEvents CheckBox_Rechte_Finanzen_Rechnung_ändern As CheckBox
    Friend WithEvents TabPage_Rechte_Artikel As TabPage
    Friend WithEvents GroupBox_Rechte_Artikel As GroupBox
    Friend WithEvents CheckBox_Rechte_Artikel_WG_neu As CheckBox
    Friend WithEvents CheckBox_Rechte_Artikel_WG_löschen As CheckBox
    Friend WithEvents CheckBox_Rechte_Artikel_löschen As CheckBox
    Friend WithEvents CheckBox_Rechte_Artikel_ändern As CheckBox
    Friend WithEvents CheckBox_Rechte_Artikel_WG_ändern As CheckBox
    Friend WithEvents CheckBox_Rechte_Artikel_neu As CheckBox
    Friend WithEvents Button_Rechte_Artikel_löschen As Button
    Friend WithEvents Button_Rechte_Artikel_setzen As Button
    Friend WithEvents CheckBox_Navigation_Artikelverwaltung As CheckBox
    Friend WithEvents CheckBox_Navigation_Kassenbuch As CheckBox
    Friend WithEvents Button9 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents CheckBox_Navigation_AusbildungTraining As CheckBox
    Friend WithEvents CheckBox_Allgemein_PluginManager As CheckBox
    Friend WithEvents CheckBox_Wiedervorlage As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Allgemein_Scanner As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Kontakt_Ressourcen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Belegungsübersicht As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Fensteeinstellungen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Datenbankkonfiguration As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Reiten_Vorlagen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Stallplan_editieren As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Nav_Stallplan As CheckBox
    Friend WithEvents CheckBox_Trainer As CheckBox

    ''' <summary>
    ''' Both fields are declared in one clause, so both are String and start as Nothing.
    ''' </summary>
    Private ID_User, Status As String
    ''' <summary>
    ''' Starts at 0, the Integer default.
    ''' </summary>
    Private index As Integer
    ''' <summary>
    ''' RechteString holds the 10000 flags (0 to 9999) from the start; Copy_RechteString stays Nothing
    ''' until Button8 copies. Dim at class level makes these Private fields.
    ''' </summary>
    Dim RechteString(9999) As Char
    ''' <summary>
    ''' Declared without bounds, so indexing it before an array is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim Copy_RechteString() As Char
    ''' <summary>
    ''' Created with the form, with the key and salt of the licence (Funktionen.Schlüssel, Salz).
    ''' </summary>
    Dim aes As New AEScrypt
    ''' <summary>
    ''' Typed as Object, so calls on these fields are late-bound: a misspelled or missing member
    ''' fails only at run time, and the project needs Option Strict Off.
    ''' </summary>
    Dim conn As Object
    Dim conn2 As Object
    Dim cmd As Object
    Dim cmd2 As Object
    Dim reader As Object
    Dim reader2 As Object
    ''' <summary>
    ''' Starts as Nothing until a value is assigned.
    ''' </summary>
    Dim DatenbankString As String

    ''' <summary>
    ''' Binds to the kernel32 Sleep export, which blocks the calling thread for the given
    ''' milliseconds; called from an event handler, it freezes the form.
    ''' </summary>
    Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal dwMilliseconds As Integer)
End Class
