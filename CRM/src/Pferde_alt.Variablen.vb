' Declares the per-instance fields, constructor and disposal of a form class derived from Pferde;
' disposal releases the component container before handing off to the base class.
Imports System.Data.SqlClient
Imports CRM.Pferde
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Diagnostics
Imports System.Windows.Forms
Imports CRM.Betriebsstaetten
Imports MySql.Data.MySqlClient
Imports ReportPrinting
Imports ReportPrinting.PrintItems
Imports CRM.CRMTools

Partial Public Class Pferde_alt
    Inherits Pferde

#Region "Declarations"
    ''' <summary>
    ''' These ID fields are Strings set from numeric literals, so each starts as the text "0" rather
    ''' than a number.
    ''' </summary>
    Dim ID_Kontakt As String = 0
    Dim ID_Kontakt1 As String = 0
    Dim ID_Boxen As String = 0
    Dim Kontakt_ID As String = 0
    Dim ID_Doku As String = 0
    Dim ID_DMS As String = 0
    Dim Status As String = 2
    Dim Kontaktkategorie As Integer = 0
    Dim Stammbaum_laden_sperr_flag As Boolean = False
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Verwendete Ressourcen bereinigen.
    ''' </summary>
    ''' <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose, and only if any exist.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base class is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
