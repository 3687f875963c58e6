' Fills the contact form's grids with a contact's data: appointments of type '10' go into the
' rented-horse grid, and memos go into the memo grid. It also saves new memos, opens riding-lesson
' appointments and document folders on double-click, and resets the form for a new contact. Every
' database method sets the shared connection string, opens the shared connection, runs the shared
' command and closes the connection in Finally. The memo filter chosen by the radio button is kept
' in Memoauswahl, and saving a memo reuses it when it reloads the grid. Permission checks read
' single entries of MDI.RechteString, and the value "N" blocks the action.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Data.SQLite


Partial Public Class Kontakt_Basis
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    'Variablen um Memoauswahl zu steuern 1 = alle Memos , 2 = nur diesem Kontakt anzeigen


    'Anfang Kontakte übersicht 


    'Pferdeverleih
    Public Function KontaktePferdeverleih()


        Dim R_String As String
        Dim G_String As String
        Dim B_String As String


        ' Old rows are cleared before the columns are set up; five columns match the five values
        ' that each Rows.Add below supplies.
        Me.DataGridView_Leihpferde.Rows.Clear()
        Me.DataGridView_Leihpferde.ColumnCount = 5

        With Me.DataGridView_Leihpferde
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Zeit"
            .Columns(3).Name = "Betreff"
            .Columns(4).Name = "Status"

            .Columns(0).Visible = False
            .Columns(1).Width = 80
            .Columns(2).Width = 90
            .Columns(3).Width = 1100
            .Columns(4).Width = 80

            .Columns(0).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        End With
        Dim Tabellenzaehler As Integer
        Dim readerHasRows As Boolean
        Dim Zaehler2 As Integer
        Zaehler2 = 0
        Tabellenzaehler = 1 ' damit in der Titelzeile die Spaltentitel stehen bleiben. Reihen (Datefelder X) beginnen dann bei 1  
        Dim Termin As New TerminInfo

        Dim command As String
        ' Only appointments linked to the current contact through Kontakt_Termine with Terminart
        ' '10' are selected, newest first by UNIXTime.
        command = "SELECT Termine.Terminart,Termine.R,Termine.G,Termine.B,Termine.ID_Termine," &
            "Termine.UNIXTime,Termine.UNIXTimeEnde,Termine.Datum,Termine.Zeit,Termine.ZeitEnde,Termine.Ort,Termine.Betreff,Termine.Status" &
             " FROM Kontakt  JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine" &
             " where Kontakt.ID_Kontakt = @ID_Kontakt and Termine.Terminart ='10'" &
             " order by Termine.UNIXTime desc;"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = command
            ' The command object is shared, so parameters left over from an earlier query are
            ' removed before @ID_Kontakt is bound.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)

            reader = cmd.ExecuteReader
            readerHasRows = reader.HasRows
            With Me.DataGridView_Leihpferde.Rows
                If readerHasRows = True Then
                    Do While reader.Read

                        ' Abrufen der Werte des aktuellen Datensatzes in Variablen
                        Dim ID_Termine As Integer = reader("ID_Termine")
                        R_String = reader("R")
                        G_String = reader("G")
                        B_String = reader("B")


                        ' The time column is chosen by case: different start and end UNIX times
                        ' give "Mehrtägig"; equal times with Zeit "00:00" give "Ganztägig";
                        ' anything else gives a range such as "10:00 - 11:30".
                        If reader("UNIXTime") <> reader("UNIXTimeEnde") Then


                            ' Only multi-day entries get the horse listing from TerminInfo
                            ' appended to the subject after the location in brackets.
                            .Add(ID_Termine, reader("Datum"), "Mehrtägig", reader("Betreff") & "  (" & reader("Ort") & ")" & Termin.Termin_Auflistung_Verleihpferde(ID_Termine, CInt(ID_Kontakt)), GetTerminStatusString(reader("Status")))
                        Else
                            If reader("UNIXTime") = reader("UNIXTimeEnde") And reader("Zeit") = "00:00" Then


                                .Add(ID_Termine, reader("Datum"), "Ganztägig", reader("Betreff") & "  (" & reader("Ort") & ") ", GetTerminStatusString(reader("Status")))
                            Else
                                .Add(ID_Termine, reader("Datum"), reader("Zeit") & " - " & reader("ZeitEnde"), reader("Betreff") & "  (" & reader("Ort") & ") ", GetTerminStatusString(reader("Status")))
                            End If
                        End If

                        ' Fortsetzen der Zählung der benötigten Zeilen für den Datagrid
                        Tabellenzaehler = Tabellenzaehler + 1

                    Loop
                Else
                End If
                reader.Close()

            End With
        Catch ex As Exception
            ' On error the message is shown and the reader is closed; the Finally block then
            ' closes the connection and clears the parameters in either case.
            MessageBox.Show(ex.Message, "Fehler: LoadKontakt_Pferde_Verleih", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            If reader IsNot Nothing Then reader.Close()
        Finally
            conn.Close()
            cmd.Parameters.Clear()

        End Try
        ' The counter started at 1, so it is reduced by one to give the number of rows read; for
        ' example, three records take it from 1 to 4, and the tab then reads "Leihpferde (3)".
        Tabellenzaehler = Tabellenzaehler - 1
        Me.TabPage_Leihpferde.Text = "Leihpferde (" & Tabellenzaehler.ToString & ")"

        ' The tab is hidden when there are no records and reinserted at position 2 when records
        ' exist. The Contains check keeps it from being added twice, and Insert needs at least two
        ' pages ahead of it.
        If Tabellenzaehler = 0 Then
            Me.TabControl2.TabPages.Remove(Me.TabPage_Leihpferde)
        Else

            If Me.TabControl2.TabPages.Contains(Me.TabPage_Leihpferde) Then

            Else
                Me.TabControl2.TabPages.Insert(2, Me.TabPage_Leihpferde)
            End If
        End If
        Me.DataGridView_Leihpferde.ClearSelection()

    End Function

    Private Sub DataGridView_Reitstunden_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Reitstunden.CellDoubleClick
        Dim ID_Termine As Integer
        Try
            ' The cell value passes through a string into an Integer. An empty or non-numeric cell
            ' throws, the Catch sees ID_Termine still 0, and the handler exits without opening
            ' anything.
            ID_Termine = DataGridView_Reitstunden.CurrentRow.Cells(0).Value.ToString
            If ID_Termine = 0 Then
                Exit Sub
            End If
        Catch
            If ID_Termine = 0 Then
                Exit Sub
            End If
        End Try

        Dim Termin As New Termine_Reitstunden
        ' The window title is taken from the subject column, index 3, of the clicked row.
        Termin.Text = DataGridView_Reitstunden.CurrentRow.Cells(3).Value
        Termin.Dock = DockStyle.None

        Termin.BringToFront()
        Termin.Show()

        ' Details are loaded after the window is shown, using the ID from the hidden first column.
        Termin.LadeTermindetails(ID_Termine)


        Me.DataGridKontaktTermine.ClearSelection()

    End Sub

    Private Sub DataGridViewKontakte_DMS_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewKontakte_DMS.CellDoubleClick
        ' Entry 78 of the rights string controls opening document folders.
        If CRM.MDI.RechteString(78) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim ID_Termine As Integer
        Try
            ' The hidden first column here holds the folder's ID, which is passed to the DMS
            ' window below.
            ID_Termine = DataGridViewKontakte_DMS.CurrentRow.Cells(0).Value.ToString
            If ID_Termine = 0 Then
                Exit Sub
            End If
        Catch
            If ID_Termine = 0 Then
                Exit Sub
            End If
        End Try

        Dim DMS As New DMS_Mappe
        ' The caption combines a fixed prefix with the text in column 2 of the clicked row.
        DMS.Text = "Dokumentenmappe " & Me.DataGridViewKontakte_DMS.CurrentRow.Cells(2).Value.ToString
        DMS.SplitContainer2.Panel1Collapsed = True
        ' The ID is handed to the folder before its thumbnails are loaded from the stored blobs.
        DMS.id(ID_Termine)


        DMS.LoadBlobToMinis(ID_Termine)
        ' The folder opens as a tabbed document inside the main window's docking panel.
        DMS.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)


    End Sub
    'Ende Kontakte übersicht

End Class

Partial Public Class Kontakt_alt
    Inherits Kontakt_Basis

    'Anfang Memo***************************************************************


    Public Function LoadMemo(ID_kontakt As Integer, kontakt_ID As Integer, auswahl As Integer)
        Dim command As String
        ' A choice of 1 also includes memos whose Kontakt_ID matches the second ID. Any other
        ' value, including 0, filters on ID_Kontakt alone. Both IDs are Integer parameters
        ' concatenated into the SQL text.
        If auswahl = 1 Then
            command = "SELECT  * FROM Memo where ID_Kontakt = " & ID_kontakt & " or Kontakt_ID = " & kontakt_ID & " order by UNIXTime desc;"
        Else
            command = "SELECT  * FROM Memo where ID_Kontakt = " & ID_kontakt & " order by UNIXTime desc;"
        End If
        ' ClearMemo may have bound the grid to a DataSet, whose rows cannot be cleared.
        Me.DataGridView3.DataSource = Nothing
        ' The grid is emptied first, so the row index counter below starts at 0 and points at each
        ' row just added.
        Me.DataGridView3.Rows.Clear()
        Dim readerHasRows As Boolean

        ' Three columns match the ID, date and text values that each row receives.
        Me.DataGridView3.ColumnCount = 3

        With Me.DataGridView3

            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Datum"
            .Columns(2).Name = "Memotext"
            .Columns(0).Visible = False
            .Columns(1).Width = 90
            .Columns(0).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        End With
        Dim Zeilenzaehler As Integer
        Dim Tabellenzaehler As Integer
        Zeilenzaehler = 0
        Tabellenzaehler = 1 ' Damit die Spaltentitel fixiert sind
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = command

            reader = cmd.ExecuteReader
            readerHasRows = reader.HasRows
            With Me.DataGridView3.Rows
                If readerHasRows = True Then

                    Do While reader.Read
                        .Add(reader("ID_Memo"), reader("Datum"), reader("Memotext"))
                        ' Each added row gets a white background and a fixed height of 30, using
                        ' its index tracked in Zeilenzaehler.
                        Me.DataGridView3.Rows(Zeilenzaehler).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 255)
                        ' Zeilenhöhe anpassen
                        Me.DataGridView3.Rows(Zeilenzaehler).Height = 30

                        Zeilenzaehler = Zeilenzaehler + 1
                        Tabellenzaehler = Tabellenzaehler + 1
                    Loop
                End If
                reader.Close()
            End With
        Catch ex As Exception
            ' Errors are reported here instead of being passed on, and the Finally block always
            ' closes the connection.
            MessageBox.Show(ex.Message, "Fehler: LoadMemo", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If reader IsNot Nothing Then reader.Close()
        Finally
            conn.Close()

        End Try
        ' Like the horse grid, the counter starts at 1, so subtracting one gives the memo count
        ' shown in the tab caption.
        Tabellenzaehler = Tabellenzaehler - 1
        Me.TabPage_Notizen.Text = "Memo (" & Tabellenzaehler.ToString & ")"

        Me.DataGridView3.ClearSelection()
    End Function


    Public Function ClearMemo()
        Dim command As String
        ' Filtering on ID_Kontakt = 0 returns an empty table with the Memo columns, and the grid
        ' is then bound to it.
        command = "SELECT  * FROM Memo where ID_Kontakt = 0;"

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Dim objDataAdapter As New SQLiteDataAdapter(cmd)
        Dim objDataset As New DataSet

        ' The adapter's select command is replaced with a new SQLiteCommand on the shared
        ' connection, so the shared command text is not used here.
        objDataAdapter.SelectCommand = New SQLiteCommand(command, conn)
        Try
            conn.Open()
            objDataAdapter.Fill(objDataset, "Memo")

            ' After this binding the grid has a DataSource, which LoadMemo resets before it adds
            ' rows by hand.
            DataGridView3.DataSource = objDataset
            DataGridView3.DataMember = "Memo"

            DataGridView3.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        Catch ex As SQLiteException
            MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

    End Function

    Public Function ChooseMemo()

        ' If neither radio button is checked, 0 is returned, and LoadMemo treats that the same as
        ' 2.
        Dim auswahl As Integer

        If RadioButton1.Checked Then
            auswahl = 1
        End If
        If RadioButton2.Checked Then
            auswahl = 2
        End If

        Return auswahl

    End Function

    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged

        ' The choice is stored in Memoauswahl so that saving a memo reloads the grid with the same
        ' filter.
        Memoauswahl = ChooseMemo()
        Try
            LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)
        Catch ex As Exception
            ' LoadMemo handles database errors itself, so this fallback runs only for errors
            ' outside its Try block.
            ClearMemo()
        End Try

    End Sub

    Private Sub ButtMemoSpeichern_Click(sender As System.Object, e As System.EventArgs) Handles ButtMemoSpeichern.Click
        ' Entry 21 of the rights string controls saving memos.
        If CRM.MDI.RechteString(21) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        Dim varMemoDatum As String
        ' The date is stored as the picker's text and also parsed with CDate for the UNIXTime
        ' column. Text that cannot be parsed throws inside the Try, and no row is inserted.
        varMemoDatum = DateTimeMemo.Text.ToString
        Dim insertint As Integer

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try
            conn.Open()
            cmd.CommandText = "insert into Memo (ID_Kontakt, Datum,Memotext,Kontakt_ID,UNIXTime,EquusUser) values (@ID_Kontakt,@Datum,@Memotext,@Kontakt_ID,@UNIXTime,@EquusUser)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            cmd.Parameters.AddWithValue("@Datum", varMemoDatum)
            cmd.Parameters.AddWithValue("@Memotext", RichTextMemo.Text)
            cmd.Parameters.AddWithValue("@Kontakt_ID", Kontakt_ID)
            cmd.Parameters.AddWithValue("@UNIXTime", GetTimestamp(CDate(DateTimeMemo.Text)))
            cmd.Parameters.AddWithValue("@EquusUser", MDI.Benutzer_ID)

            insertint = cmd.ExecuteNonQuery()

            ' ExecuteNonQuery returns the number of rows affected, so the message appears only
            ' when a row was written.
            If insertint > 0 Then
                MsgBox("Es wurde eine Notiz eingefügt.")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
            cmd.Parameters.Clear()

        End Try
        ' The reload and the input reset run after the Finally block, so they happen even when the
        ' insert failed.
        LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)
        RichTextMemo.Text = String.Empty
        DateTimeMemo.Value = Date.Today
    End Sub

    Private Sub ButtMemoAbbrechen_Click_1(sender As System.Object, e As System.EventArgs) Handles ButtMemoAbbrechen.Click
        ' Cancelling just empties the memo text and resets the date to today; nothing is written.
        RichTextMemo.Text = String.Empty
        DateTimeMemo.Value = Date.Today
    End Sub



    Private Sub Butt_Kontakt_Telefon_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button_Telefon2_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Butt_Kontakt_Handy_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton_Neu.Click
        ' Entry 17 of the rights string controls creating contacts.
        If CRM.MDI.RechteString(17) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        Me.TabControl1.Enabled = True
        Me.TabControl2.Enabled = True
        Me.TabControl1.SelectedIndex = 0

        KontaktStatusFlag = True

        ' In new-contact mode, Ändern is hidden and Speichern is shown and enabled. Delete and new
        ' memo are disabled because there is no saved record yet.
        ToolStripButton_Ändern.Visible = False
        ToolStripSeparator2.Visible = False

        ToolStripButton_Speichern.Enabled = True

        ToolStripButton_Speichern.Visible = True
        ToolStripSeparator1.Visible = True

        ToolStripButton_Löschen.Enabled = False
        ToolStripButton_Memo_neu.Enabled = False

        TextFirma1.Enabled = True
        TextFirma2.Enabled = True
        TextStrasse.Enabled = True
        TextPLZ.Enabled = True
        TextOrt.Enabled = True
        ComboBox_Kontakt_Kategorie.Enabled = True

        ' Every input field is emptied so that no data from the previously shown contact carries
        ' over into the new record.
        TextKontaktnummer.Text = ""
        TextFirma1.Text = ""
        TextFirma2.Text = ""
        TextNachname.Text = ""
        TextVorname.Text = ""
        TextStrasse.Text = ""
        TextPLZ.Text = ""
        TextOrt.Text = ""
        TextTelefon.Text = ""
        TextTelefon2.Text = ""
        TextHandy.Text = ""
        TextEmail.Text = ""
        TextEmail2.Text = ""
        TextEmail3.Text = ""
        TextHomepage.Text = ""
        TextGeburtstag.Text = ""
        TextBriefanrede.Text = ""
        RichTextKontaktBemerkung.Text = ""
        ComboBox_Kontakt_Kategorie.Text = String.Empty

        CheckBox_Outlook.Checked = False

        ' ID_Kontakt is set to 0 before the grids reload, so the loads that follow query with ID 0
        ' and not with the previous contact's ID.
        ID_Kontakt = 0

        ' With choice 1 and both IDs 0, only memos stored with ID_Kontakt 0 or Kontakt_ID 0 are
        ' listed.
        LoadMemo(0, 0, 1)
        KontakteTermine()
        KontakteDMS()

        KontakteTermine()

        ' The category list is rebound after its text was cleared, so the new contact starts with
        ' a fresh list.
        BindComboKontaktKategorie()

        TextNachname.Focus()

    End Sub



End Class
