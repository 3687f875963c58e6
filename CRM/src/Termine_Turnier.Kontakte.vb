' Manages the contacts linked to a tournament appointment (ID_Termine) in the Kontakt_Termine and
' Posten tables, and shows them in DataGridView_Reitstunde. The shared fields conn/cmd/reader do
' the main queries and conn2/cmd2/reader2 do lookups or deletes inside a running read.
' Button_RS_Entfernen_Click removes the selected contact and then calls Termin_Turnier, which
' rebuilds the grid and resets the add and remove buttons. Termin_Turnier lists only contacts with
' Status below '3', while Erstelle_Ressource treats Status '3' contacts as the appointment's
' resource. Because of this split, the resource never shows up in the grid.
Imports MySql.Data.MySqlClient

Partial Public Class Termine_Turnier
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Variablen"

#End Region


    ''' <summary>
    ''' Removes the selected contact from the appointment, together with its Posten entry of type
    ''' '1'. This is refused when that entry is already billed.
    ''' </summary>
    Private Sub Button_RS_Entfernen_Click(sender As System.Object, e As System.EventArgs) Handles Button_RS_Entfernen.Click

        '------Benutzerrechte---------
        If MDI.RechteString(30) = "N" Then
            ' The form is hidden before the message so it does not stay visible behind it. It is
            ' then closed without any database work.
            Me.Visible = False
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If
        '-----------------------------

        Dim löschen As Integer
        Dim ID_Posten As Integer

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn


        Try

            conn.Open()

            'ID_Posten ermitteln
            cmd.CommandText = "Select * from Posten where (ID_Kontakt = @ID_Kontakt and ID = @ID_Termine and Postentyp ='1')"
            cmd.Parameters.Clear()
            ' Column 0 is the hidden ID_Kontakt column set up by Termin_Turnier. Both delete
            ' commands below reuse these two parameters, since the collection is not cleared
            ' again.
            cmd.Parameters.AddWithValue("@ID_Kontakt", DataGridView_Reitstunde.CurrentRow.Cells(0).Value.ToString)
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            reader = cmd.ExecuteReader
            ' If several Posten rows match, the last one read wins. If none match, ID_Posten keeps
            ' its default of 0 for the invoice check.
            While reader.Read
                ID_Posten = reader.Item("ID_Posten")
            End While
            reader.Close()

            Dim p As New PostenInfo

            If p.Is_In_Rechnung_gebucht(ID_Posten) = True Then
                MessageBox.Show("Der Beritt wurde bereits in Rechnung gestellt." & vbNewLine _
                               & "Ein Löschen der Pferde ist nicht möglich.", "Wichtiger Hinweis!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else

                ' The link row is deleted first, then the Posten entry. Both deletes run on the
                ' same open conn with the same @ID_Kontakt and @ID_Termine values.
                cmd.CommandText = "delete from Kontakt_Termine where ID_Kontakt = @ID_Kontakt and ID_Termine = @ID_Termine"
                löschen = cmd.ExecuteNonQuery

                If löschen > 0 Then
                End If

                cmd.CommandText = "delete from Posten where (ID_Kontakt = @ID_Kontakt and ID = @ID_Termine and Postentyp ='1')"
                löschen = cmd.ExecuteNonQuery

                If löschen > 0 Then
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler - Termine_Beritt - Button_BP_Entfernen_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            conn.Close()
        End Try

        ' Runs after Finally, so the grid is rebuilt even when a refusal or an error stopped the
        ' delete.
        Termin_Turnier()

    End Sub

    ''' <summary>
    ''' Clears and refills the grid from the database for the current ID_Termine. It also stores the
    ''' row count in Me.Reitstundenkontakte and uses it to enable or disable the add and remove
    ''' buttons.
    ''' </summary>
    Function Termin_Turnier()

        DataGridView_Reitstunde.Rows.Clear()
        ' Setting five columns matches the five values added per row further down.
        DataGridView_Reitstunde.ColumnCount = 5

        'dgv formatieren
        With DataGridView_Reitstunde
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False

            .Columns(0).Name = "ID_Kontakt"
            .Columns(1).Name = "Status"
            .Columns(2).Name = "Namen"
            .Columns(3).Name = "Bemerkungen"
            .Columns(4).Name = "ID_Termin"

            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(4).Visible = False
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable

            .MultiSelect = False

        End With
        '--------

        Dim kontakte_count As Integer = 0
        Dim Reitstundenkontakte As Integer = 1


        Dim Pferdeinfo As New PferdeInfo

        Dim command As String
        ' Status is compared as a string against '3', so the Status '3' resource contacts are left
        ' out of the list.
        command = "SELECT Termine.ID_Termine, Kontakt.ID_Kontakt, Kontakt.Namen, Kontakt.Status, Kontakt_Termine.ID_Pferd, Kontakt_Termine.Bemerkung FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.ID_Termine = @ID_Termine and Kontakt.Status < '3' order by Kontakt.Namen;"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            'Kunden auslesen
            cmd.CommandText = command
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            reader = cmd.ExecuteReader
            Dim hasrows As Boolean = reader.HasRows

            Dim dr_1 As System.Windows.Forms.DataGridViewRowCollection = DataGridView_Reitstunde.Rows
            Dim Status As String
            Dim Pferdename, Pferdebesitzer, ID_Pferd, ID_Kontakt As String

            If hasrows = True Then
                ' Each row holds a horse id (ID_Pferd) and a contact id. Both are resolved to
                ' names through the Kontakt table.
                While reader.Read = True

                    ID_Pferd = reader.Item("ID_Pferd")
                    ID_Kontakt = reader.Item("ID_Kontakt")
                    Status = reader.Item("Status")

                    ' A second connection is opened for each row because the reader on conn stays
                    ' open while these lookups run.
                    conn2.ConnectionString = DatenbankString
                    cmd2.Connection = conn2
                    conn2.Open()

                    cmd2.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
                    cmd2.Parameters.Clear()
                    cmd2.Parameters.AddWithValue("@ID_Kontakt", ID_Pferd)
                    reader2 = cmd2.ExecuteReader
                    Dim hasrows1 As Boolean = reader2.HasRows
                    If hasrows1 = True Then
                        reader2.Read()
                        Pferdename = reader2.Item("Namen")
                    Else
                        ' A horse id with no Kontakt row gives an empty horse name instead of an
                        ' error.
                        Pferdename = ""
                    End If
                    reader2.Close()

                    cmd2.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
                    cmd2.Parameters.Clear()
                    cmd2.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
                    reader2 = cmd2.ExecuteReader
                    hasrows1 = reader2.HasRows
                    If hasrows1 = True Then
                        reader2.Read()
                        Pferdebesitzer = reader2.Item("Namen")
                    End If
                    reader2.Close()

                    conn2.Close()

                    ' The third column combines both names. For example, horse "Alma" with owner
                    ' "Berg" becomes "Alma - Besitzer: Berg".
                    dr_1.Add(New Object() {reader.Item("ID_Kontakt"), Status, Pferdename & " - Besitzer: " & Pferdebesitzer, reader.Item("Bemerkung"), ID_Termine})

                    kontakte_count = kontakte_count + 1
                    Reitstundenkontakte = Reitstundenkontakte + 1
                End While
            End If

            reader.Close()

        Catch ex As Exception
            reader.Close()
            conn.Close()
        Finally
            conn.Close()
            conn2.Close()
        End Try

        ' The counter starts at 1 and rises once per row, so subtracting 1 gives the row count.
        ' With 2 rows that is 1 + 2 - 1 = 2.
        Reitstundenkontakte = Reitstundenkontakte - 1
        Me.Reitstundenkontakte = Reitstundenkontakte

        DataGridView_Reitstunde.ClearSelection()

        ' Adding stays possible only while the count is below the allowed number of riders. For
        ' example, 3 rows with a limit of 4 enables the button, and 4 rows disables it.
        If Reitstundenkontakte < NumericUpDown_Anzahl_Reiter.Value Then Button_BP_Hinzufügen.Enabled = True Else Button_BP_Hinzufügen.Enabled = False

        If Reitstundenkontakte = 0 Then
            Button_RS_Entfernen.Enabled = False
        Else
            Button_RS_Entfernen.Enabled = True
        End If

    End Function

    ''' <summary>
    ''' Copies the appointment's fields into a Drucken_Beritt_Details object. It hands that object
    ''' to the report document and opens a preview docked as a document in the main window, then
    ''' closes this form.
    ''' </summary>
    Private Sub ToolStripButton_Drucken_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton_Drucken.Click

        Dim Details As Drucken_Beritt_Details = New Drucken_Beritt_Details

        Details.betreff = ComboBox_Betreff.Text
        Details.ort = ComboBox_Ressource.Text

        Details.beginn = DateTermin.Value
        Details.ende = DateTerminEnde.Value
        Details.beginnzeit = DateTimePicker_Zeit.Text
        Details.endezeit = DateTimePicker_ZeitEnde.Text

        Details.terminart = "Turnier/Rennen"
        Details.status = ComboTerminStatus.Text
        Details.bemerkung = RichTextTerminBeschreibung.Text

        ' The fixed values "Turnier/Rennen" and 13 mark this report as coming from the tournament
        ' form.
        Details.terminart_int = 13
        Details.ID_Termine = ID_Termine

        ReportDocument_Termin_Details.ReportMaker = Details

        Dim vorschau As Drucken_Vorschau = New Drucken_Vorschau
        vorschau.PrintDialog_Vorschau.Document = ReportDocument_Termin_Details
        vorschau.PrintPreviewControl_Vorschau.Document = ReportDocument_Termin_Details
        vorschau.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)

        Me.Close()

    End Sub


    ''' <summary>
    ''' A subject of four or more characters enables the add button. This overrides the rider-limit
    ''' setting from Termin_Turnier until the grid is rebuilt.
    ''' </summary>
    Private Sub ComboBox_Betreff_TextChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_Betreff.TextChanged
        If ComboBox_Betreff.Text.Length > 3 Then
            Button_BP_Hinzufügen.Enabled = True
        Else
            Button_BP_Hinzufügen.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Replaces the appointment's resource. Every Status '3' contact linked to ID_Termine is
    ''' unlinked, then the contact selected in ComboBox_Ressource is linked.
    ''' </summary>
    Private Function Erstelle_Ressource()

        Dim neu As Integer

        ' The selected value is read before the Try block, so a failed conversion here is not
        ' caught by the handler below.
        Dim Ressource As Integer = ComboBox_Ressource.SelectedValue

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Dim Reitername As String
        Dim löschen As Integer

        Try

            conn.Open()

            'alle Pflicht-Ressourcen auslesen
            Dim pflicht_reiter As String = "SELECT Termine.ID_Termine, Kontakt.ID_Kontakt, Kontakt.Namen AS Name, Kontakt.Status, Kontakt.Firma1 FROM Kontakt JOIN Kontakt_Termine ON Kontakt.ID_Kontakt = Kontakt_Termine.ID_Kontakt JOIN Termine ON Kontakt_Termine.ID_Termine = Termine.ID_Termine where Termine.ID_Termine = @ID_Termine and  Kontakt.Status = '3' order by Kontakt.Namen;"
            cmd.CommandText = pflicht_reiter
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)

            ' The rows are read into a table first, so conn holds no read lock on a SQLite file
            ' while conn2 deletes.
            Dim Ressourcen As New DataTable
            Ressourcen.Load(cmd.ExecuteReader)
            reader = Ressourcen.CreateDataReader

            While reader.Read

                ID_Kontakt = reader.Item("ID_Kontakt")

                conn2.ConnectionString = DatenbankString
                cmd2.Connection = conn2

                ' Each delete uses conn2.
                conn2.open()
                ' Only the link row is deleted here. The Status '3' contact itself stays in
                ' Kontakt.
                cmd2.CommandText = "delete from Kontakt_Termine where ID_Kontakt = @ID_Kontakt and ID_Termine = @ID_Termine"
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
                cmd2.Parameters.AddWithValue("@ID_Termine", ID_Termine)
                löschen = cmd2.ExecuteNonQuery

                If löschen > 0 Then
                End If
                conn2.close()

            End While
            reader.close()

            'neue Ressource hinzufügen
            cmd.CommandText = "insert into Kontakt_Termine (ID_Termine,ID_Kontakt) values(@ID_Termine,@Ressource)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Termine", ID_Termine)
            cmd.Parameters.AddWithValue("@Ressource", Ressource.ToString)
            neu = cmd.ExecuteNonQuery
            If neu > 0 Then
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Termine_Beritt Erstelle_Ressource", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Only conn is closed here; conn2 is opened and closed for each deleted link inside
            ' the loop.
            conn.Close()

        End Try

    End Function

End Class
