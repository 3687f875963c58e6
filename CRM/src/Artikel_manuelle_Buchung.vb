' Records a manual stock booking for a single article in a docked form. On load, a rights check
' decides whether the form opens; if it does, the toolbar is docked and both combos are preset.
' The caller passes the article ID through ID before saving. Save rejects the placeholder reason,
' then Artikelbuchung opens a connection from DBinterface, inserts one Artikel_Buchung row and
' closes it again, and the form closes.
Imports System.Data.OleDb
Imports LumiSoft.Net.IMAP
Imports LumiSoft.Net.SMTP.Client
Imports LumiSoft.Net
Imports LumiSoft.Net.MIME
Imports LumiSoft.Net.Mail
Imports LumiSoft.Net.IMAP.Client
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Net.Mail

Public Class Artikel_manuelle_Buchung
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent


    ''' <summary>
    ''' Declared as String but initialised from 0, so it holds "0" until ID is called, and the
    ''' insert writes whatever it holds as the article ID.
    ''' </summary>
    Dim ID_Artikel As String = 0
    Dim Artikel_Status As Boolean
    Dim index As Integer
    ''' <summary>
    ''' Late-bound Object fields filled by DBconnect; this form only uses conn, cmd and
    ''' DatenbankString.
    ''' </summary>
    Public conn, conn2, cmd, cmd2, reader, reader2 As Object, DatenbankString As String

    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Rechteüberprüfung
        If MDI.RechteString(29) = "N" Then
            Me.Visible = False
            Me.Close()
        Else
            'stellt sicher, dass die 3D-Leiste mittig im Formular angezeigt wird
            Dim TSP As New ToolStripPanel
            TSP.Dock = DockStyle.Top
            TSP.Join(ToolStrip_Artikelkarte)
            TSP.BackColor = My.Settings.ToolstripColor
            Me.Controls.Add(TSP)

            'Vorauswahl Buchungsart
            ComboBox_Buchungsart.SelectedIndex = 0
            ' Binding a fresh list leaves the first row, the -1 placeholder, selected, so Save is
            ' refused until a real reason is chosen.
            BindCombo_Buchungsgrund()

        End If

    End Sub

    'Datenbankbindung
    Public Function DBconnect()
        ' A new DBinterface is created on every call, so each booking gets its own connection and
        ' command objects.
        Dim DB As New DBinterface

        conn = DB.Connection_1()
        cmd = DB.Command_1()
        reader = DB.DataReader_1()

        conn2 = DB.Connection_2()
        cmd2 = DB.Command_2()
        reader2 = DB.DataReader_2()

        DatenbankString = DB.Datenbankstring

    End Function

    'ID bekommen
    Public Function ID(ByVal id_Term As Integer)
        ' The Integer argument is converted to text when stored.
        ID_Artikel = id_Term
    End Function

    'ID zurückgeben
    Public Function Get_ID()
        Return ID_Artikel
    End Function

    Public Function BindCombo_Buchungsgrund()

        Dim ds As New DataSet("BindingCombo")
        Dim dt As New DataTable("Bind")
        Dim dc1 As New DataColumn("ID")
        dc1.DataType = GetType(Integer)
        Dim dc2 As New DataColumn("Buchungsgrund")
        dc2.DataType = GetType(String)

        dt.Columns.Add(dc1)
        dt.Columns.Add(dc2)
        ds.Tables.Add(dt)

        Try
            ' The string IDs become Integer through the column type. The display order differs
            ' from the ID order (Eigenverbrauch is 1 but comes after 5), so code must read
            ' SelectedValue, not the list position.
            dt.Rows.Add("-1", "Bitte wählen...")
            dt.Rows.Add("0", "Warenverkauf")
            dt.Rows.Add("2", "Wareneingang Einkauf")
            dt.Rows.Add("3", "Wareneingang eig. Herstellung")
            dt.Rows.Add("4", "Wareneingang Storno")
            dt.Rows.Add("5", "Korrekturbuchung Inventur")
            dt.Rows.Add("1", "Eigenverbrauch")
            dt.Rows.Add("6", "Entsorgung")
            dt.Rows.Add("7", "Fütterung")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Artikelkarte: Funktion BindCombo_Warengruppe()", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally

        End Try

        With ComboBox_Buchungsgrund
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "Buchungsgrund"
            ' With ValueMember set to ID, SelectedValue returns the Integer ID that both the Save
            ' check and the insert use.
            .ValueMember = "ID"
        End With

    End Function

    'INSERT
    Public Function Artikelbuchung()

        ' ID_Posten is always 0 and Buchungsstatus is always 9. For example, article "42" with
        ' Abgang, quantity 5 and Entsorgung inserts ('0','42','9','1','5','6', now, user). Errors
        ' are shown as the full exception text, and the connection is closed in Finally.
        Try
            'Datenbankverbindung aufbauen
            DBconnect()
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            'Datenbankverbindung öffnen
            conn.open()

            ' Buchungsart is stored as the list index, so 0 = Zugang and 1 = Abgang. Buchungsgrund
            ' is the ID of the chosen row; saving refuses the placeholder. The time and the
            ' quantity are written in the current culture's format.
            cmd.CommandText = "insert into Artikel_Buchung(ID_Posten,ID_Artikel,Buchungsstatus,Buchungsart,Buchungsmenge,Buchungsgrund,Last_Change,EquusUser) values" & "('0','" & ID_Artikel & "','9','" & ComboBox_Buchungsart.SelectedIndex & "','" & NumericUpDown_Menge.Value & "','" & ComboBox_Buchungsgrund.SelectedValue & "'," & "'" & DateTime.Now.ToString & "', " & "'" & MDI.Benutzer_ID & "')"


            'Stellt die Verbindung zur DB-Tabelle "Artikel_Buchung" her und führt den Befehl aus
            cmd.ExecuteNonQuery()

        Catch selObjEx As Exception

            'Fehlermeldung
            MessageBox.Show(selObjEx.ToString, "Fehler bei der manuellen Artikelbuchung: Artikelbuchung", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally

            'Datenbankverbindnung schließen
            conn.Close()

        End Try

    End Function

    Private Sub ToolStripButton_Speichern_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton_Speichern.Click
        ' OrElse skips the CInt conversion when nothing is selected, which avoids converting
        ' Nothing.
        If ComboBox_Buchungsgrund.SelectedValue Is Nothing OrElse CInt(ComboBox_Buchungsgrund.SelectedValue) = -1 Then
            MessageBox.Show("Bitte einen Buchungsgrund wählen.", "Manuelle Artikelbuchung", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Artikelbuchung returns no status, so the form closes after the attempt whether or not
        ' the insert succeeded.
        Artikelbuchung()
        Me.Close()
    End Sub

    Private Sub ToolStripButton_Abbrechen_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton_Abbrechen.Click
        ' Cancel closes the form without writing anything.
        Me.Close()
    End Sub

End Class
