' Declares one part of the partial class Pferde_alt, derived from Pferde: its controls and its
' form-level fields. It has no method bodies, and the imported MySQL, report-printing and docking
' namespaces serve code elsewhere in the class.
Imports MySql.Data.MySqlClient
Imports ReportPrinting
Imports WeifenLuo.WinFormsUI.Docking


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pferde_alt
    Inherits Pferde

    'Die IContainer-Komponente wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach through Handles clauses; each field
    ''' stays Nothing until assigned.
    ''' </summary>
    Friend WithEvents TextSuche As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView9 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView8 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView7 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level makes these fields Private, so the base class Pferde cannot reach them.
    ''' </summary>
    Dim KontaktStatusFlag As Boolean
    Dim Memoauswahl As Integer
    Dim Pensionspferd As String
    Dim Schulpferd As String
    Dim Verleihpferd As String
    Dim Bestandsbuch As String
    Dim Trächtig As String
    Dim index As Integer

    ''' <summary>
    ''' Binds to the Win32 Sleep function, which blocks the calling thread for the given
    ''' milliseconds; on the UI thread the form freezes that long.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' In a Dim list the As clause covers every name, so all six are Object and calls on them are
    ''' late-bound.
    ''' </summary>
    Dim conn, conn2, cmd, cmd2, reader, reader2 As Object

    Dim DatenbankString As String

End Class
