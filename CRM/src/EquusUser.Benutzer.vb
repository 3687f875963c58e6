' Builds the user-management window and loads user data from MySQL into it. On load it copies
' shared connection, command and reader objects from DBinterface into form fields, docks the
' toolbar, locks the editing controls and fills the user grid. Both loaders use those shared
' fields, so DBconnect must run before either of them, and each loader opens and closes conn
' itself. LadeUserDetails reads the user chosen by id through ID_User, then fills the text boxes,
' the validity dates, the rights and the RL and Trainer check boxes.
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography

Partial Public Class EquusUser
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' DBconnect runs first because LadeUserListe, called at the end, needs conn, cmd and
    ''' DatenbankString to be assigned.
    ''' </summary>
    Private Sub main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DBconnect()


        ' Join moves ToolStrip_User into a new panel docked at the top, so the toolbar sits above
        ' the other controls in the configured color.
        Dim XToolStripPanel As New ToolStripPanel
        XToolStripPanel.Dock = DockStyle.Top
        XToolStripPanel.Join(ToolStrip_User)
        XToolStripPanel.BackColor = My.Settings.ToolstripColor
        Me.Controls.Add(XToolStripPanel)

        ' Until a user is chosen, the tabs, Delete and Save stay disabled and Change is hidden;
        ' LadeUserDetails switches them on.
        TabControl1.Enabled = False
        ToolStripButton_Löschen.Enabled = False
        ToolStripButton_Ändern.Visible = False
        ToolStripButton_Speichern.Enabled = False

        Me.LadeUserListe()

    End Sub

    '### INHALT: 
    '- Form-Events
    '- Allgemeine Funktionen
    '- TabPage "Benutzer"
    '- TabPage "Rechte"
    '- TabPage "Stallplan"
    '- ToolStrip und Buttons am unteren Rand

'#######################################################################################################################
'############################## FORM-EVENTS ############################################################################
'#######################################################################################################################

#Region "EVENTS_FORM"

#End Region


'#######################################################################################################################
'############################## ALLGEMEINE FUNKTIONEN ##################################################################
'#######################################################################################################################

#Region "ALLGEMEINE FUNKTIONEN"
    '----------------------------------------ID---------------------------------------------
    Public Function id(ByVal ID_mdi As Integer)
        ' Stores the id that LadeUserDetails passes as @ID_User, so this must be called before
        ' loading details.
        ID_User = ID_mdi
    End Function


    '----------------------------------------DBconnect---------------------------------------------
    Public Function DBconnect()
        ' Both sets of connection, command and reader come from one DBinterface instance; the
        ' loaders below use only the first set.
        Dim DBaccess As New DBinterface
        conn = DBaccess.Connection_1
        cmd = DBaccess.Command_1
        reader = DBaccess.DataReader_1

        conn2 = DBaccess.Connection_2
        cmd2 = DBaccess.Command_2
        reader2 = DBaccess.DataReader_2
        DatenbankString = DBaccess.Datenbankstring
    End Function


#End Region


'#######################################################################################################################
'############################## TabPage BEUTERÜBERSICHT ################################################################
'#######################################################################################################################

#Region "TabPage Benutzerübersicht"


    '---------------------------------------- LadeUserListe---------------------------------------------
    Public Function LadeUserListe()

        ' Rows are cleared and the four columns redefined on each call, so a refresh replaces rows
        ' instead of adding to them.
        DataGrid_User.Rows.Clear()
        With DataGrid_User
            .ColumnCount = 4

            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True

            .Columns(0).Name = "ID"
            .Columns(1).Name = "Name"
            .Columns(2).Name = "Vorname"
            .Columns(3).Name = "Benutzername"

            ' Column 0 holds ID_User and stays hidden.
            .Columns(0).Visible = False

            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter

            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False

        End With

        Dim x As Integer = 0
        ' Kurzzeichen fills the Benutzername column.
        Dim sql As String = "SELECT ID_User,Nachname,Vorname,Kurzzeichen FROM EquusUser;"
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            reader = cmd.ExecuteReader

            Dim HasRows = reader.HasRows
            With DataGrid_User.Rows
                ' Rows are added only when the reader has rows, so an empty table leaves the grid
                ' empty without an error.
                If HasRows = True Then
                    Do While reader.Read()
                        'Füllen der Datengridview

                        .Add(reader.Item("ID_User"), reader.Item("Nachname"), reader.Item("Vorname"), reader.Item("Kurzzeichen"))

                    Loop
                End If
            End With

            reader.Close()

        Catch ex As Exception
            ' On failure the grid keeps any rows added before the error, and Finally still closes
            ' the connection.
            MessageBox.Show(ex.Message, "EquusUser:LadeUserliste", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            conn.Close()
        End Try
        ' Clears the selection so no row looks selected after a reload.
        DataGrid_User.ClearSelection()

    End Function

    '---------------------------------------- LadeUserDetails---------------------------------------------
    Public Function LadeUserDetails()
        ' Switches to view mode: the first tab and the first rights tab are shown, Change and
        ' Delete are enabled, and Save with its separator is hidden.
        TabControl1.Enabled = True
        TabControl1.SelectedIndex = 0
        TabControl_Rechte.SelectedIndex = 0
        GroupBox1.Enabled = True
        ToolStripButton_Speichern.Visible = False
        ToolStripSeparator1.Visible = False
        ToolStripButton_Ändern.Visible = True
        ToolStripButton_Ändern.Enabled = True
        ToolStripButton_Löschen.Enabled = True


        Dim sql As String = "SELECT * FROM EquusUser where ID_User = @ID_User;"
        'holt die Rechte vom User und den Daten
        Dim RL As String
        Dim Trainer As String

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            ' Clears earlier parameters before adding @ID_User, and clears them again once the
            ' reader holds the result.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_User", ID_User)
            reader = cmd.ExecuteReader
            cmd.Parameters.Clear()

            ' Only the first row is read; if no row matches, Read returns False, the next Item
            ' access throws, and Catch shows the message.
            reader.Read()
            'Benutzerdetails:
            TextBox_Vorname.Text = String.Empty

            Text_Username.Text = String.Empty
            Text_Nachname.Text = String.Empty
            TextBox_Passwort_1.Text = String.Empty
            TextBox_Passwort_2.Text = String.Empty
            TextBox_Email.Text = String.Empty
            TextBox_Telefon.Text = String.Empty


            ID_User = reader.Item("ID_User")

            TextBox_Vorname.Text = reader.Item("Vorname")

            Text_Nachname.Text = reader.Item("Nachname")
            Text_Username.Text = reader.Item("Kurzzeichen")
            ' ToString turns DBNull for Email and Telefon into empty text; the name columns are
            ' assigned directly.
            TextBox_Email.Text = reader.Item("Email").ToString()
            TextBox_Telefon.Text = reader.Item("Telefon").ToString()

            'Rechte:
            If ID_User = 1 Then
                ' User 1 is handled apart from the others: the validity dates are hidden, every
                ' rights entry is set to "J", and the rights tab pages are disabled.
                DateTimePicker_von.Visible = False
                DateTimePicker_bis.Visible = False
                Label_von.Visible = False
                Label_bis.Visible = False
                Dim XX As Integer = 0
                ' Fills indices 0 through 9999, 10000 entries in all.
                While XX <= 9999
                    RechteString(XX) = "J"
                    XX = XX + 1
                End While
                'setzt alle Rechte auf true
                For Each Control As Control In TabControl_Rechte.Controls

                    ' Only TabPage children of TabControl_Rechte are toggled.
                    If TypeOf Control Is TabPage Then
                        DirectCast(Control, TabPage).Enabled = False
                    End If
                Next
            Else
                ' For every other user, the validity range comes from DatumAnfang and DatumEnde,
                ' and the rights tab pages are enabled for editing.
                DateTimePicker_von.Visible = True
                DateTimePicker_bis.Visible = True
                Label_von.Visible = True
                Label_bis.Visible = True
                DateTimePicker_von.Value = reader.Item("DatumAnfang")
                DateTimePicker_bis.Value = reader.Item("DatumEnde")
                For Each Control As Control In TabControl_Rechte.Controls

                    If TypeOf Control Is TabPage Then
                        DirectCast(Control, TabPage).Enabled = True
                    End If
                Next

                'holt aus der Datenbank die Rechte in RechteString und übersetzt sie in RechteString
                RechteString = aes.DecryptString(reader.Item("Rechte"), Nothing)

            End If
            ' SetRechte runs after RechteString is filled in either branch, so it gets either the
            ' all-"J" rights or the decrypted ones.
            SetRechte()
            ' RL and Trainer are stored as "J" when set; any other value leaves the check box
            ' unchecked.
            RL = reader.Item("RL")
            If RL = "J" Then
                CheckBox_RL.Checked = True
            Else
                CheckBox_RL.Checked = False
            End If

            Trainer = reader.Item("Trainer")
            If Trainer = "J" Then
                CheckBox_Trainer.Checked = True
            Else
                CheckBox_Trainer.Checked = False
            End If

            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EquusUser:LadeUserDetails", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Finally closes the reader and the connection whether or not an error occurred.
            reader.Close()
            conn.Close()

        End Try
    End Function

#End Region


End Class
