''' <summary>
''' Windows form for creating, editing and deleting a medication record whose fields are stored
''' encrypted with AEScrypt, keyed by the record ID, and for linking that record to contacts through
''' the Pferd_Medi table. NeueMedikation inserts a blank draft, fetches its new ID and marks it
''' unsaved in Status; SpeichernMedikation writes the form values back and clears Status, while
''' closing without saving deletes the draft and its links. Every query in the shown code runs
''' through the shared conn, cmd and reader, and each method opens and closes the connection itself.
''' KontaktMedikation lists the linked contacts and rebuilds Check from their names; Check is saved
''' encrypted with the record and compared on load to flag altered entries.
''' </summary>
Public Class Medikation

    ''' <summary>
    ''' Declares the Windows Sleep API, which blocks the calling thread for the given number of
    ''' milliseconds.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" Alias "Sleep" (ByVal dwMilliseconds As Integer)
    Dim KontaktStatusFlag As Boolean
    ''' <summary>
    ''' ID of the medication record being edited; it selects the row in every query and is also
    ''' passed as the key argument to AEScrypt, so the same value must be used to encrypt and
    ''' decrypt a record.
    ''' </summary>
    Dim ID_Medi As String = 0
    Dim ID_Kontakt As String = 0
    ''' <summary>
    ''' True from the moment NeueMedikation inserts a draft row until SpeichernMedikation stores it;
    ''' Butt_Schließen deletes the record while this is still True.
    ''' </summary>
    Dim Status As Boolean = False
    Dim index As Integer
    ''' <summary>
    ''' Semicolon-joined names of the currently linked contacts, rebuilt by KontaktMedikation and
    ''' stored encrypted in Medi_Check on save.
    ''' </summary>
    Dim Check As String
    ''' <summary>
    ''' Decrypted Medi_Check value read back by LadeMediDetails for comparison with Check.
    ''' </summary>
    Dim CheckDB As String

    Dim conn, conn2, conn3
    Dim cmd, cmd2, cmd3
    Dim reader, reader2, reader3
    Dim DatenbankString As String

    ''' <summary>
    ''' Connections must exist before anything else runs; setting the filter combo's index raises
    ''' SelectedIndexChanged when the index changes, which fills the contact list through
    ''' LadeKontaktListe.
    ''' </summary>
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DBconnect()
        ComboBox_Auswahl.SelectedIndex = 0
        KontaktMedikation()
        DataGridKontaktListe.ClearSelection()

    End Sub

    ''' <summary>
    ''' Fetches three connection, command and reader sets from DBinterface plus the connection
    ''' string; the string is only stored here and assigned to conn by the methods that open it.
    ''' </summary>
    Function DBconnect()

        Dim meineDBcon As New DBinterface

        conn = meineDBcon.Connection_1()
        cmd = meineDBcon.Command_1()
        reader = meineDBcon.DataReader_1()

        'Zusatz-Verbindung für Sub- Abfragen
        conn2 = meineDBcon.Connection_2()
        cmd2 = meineDBcon.Command_2()
        reader2 = meineDBcon.DataReader_2()

        'Zusatz-Verbindung für Sub- Abfragen
        conn3 = meineDBcon.Connection_3()
        cmd3 = meineDBcon.Command_3()
        reader3 = meineDBcon.DataReader_3()

        DatenbankString = meineDBcon.Datenbankstring()

    End Function

    ''' <summary>
    ''' Sets the medication ID the form works on; the string field receives the integer's text form.
    ''' </summary>
    Function id(ByVal ID_mdi As Integer)

        ID_Medi = ID_mdi

    End Function

    ''' <summary>
    ''' Fills DataGridKontaktListe with contacts of Status '2', either all of them or only those
    ''' with Telefon 'J', depending on ComboBox_Auswahl. Each row shows name and company, with an
    ''' info icon for Telefon 'J' entries.
    ''' </summary>
    Function LadeKontaktListe()

        DataGridKontaktListe.Rows.Clear()
        ' Setting ColumnCount to 3 removes the image column inserted by the previous call, so each
        ' reload adds it back exactly once at index 3.
        DataGridKontaktListe.ColumnCount = 3

        With DataGridKontaktListe
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Namen"
            .Columns(0).Visible = False
            .Columns(1).Width = 100
            .Columns(2).Visible = False
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = True
        End With

        'Column "Info" fügen
        Dim ImgColumn2 As New DataGridViewImageColumn
        DataGridKontaktListe.Columns.Insert(3, ImgColumn2)
        DataGridKontaktListe.Columns(3).Width = 30
        ' DisplayIndex 1 shows the icon column between the hidden ID column and the name column.
        DataGridKontaktListe.Columns(3).DisplayIndex = 1

        Dim Bild_mit_Info_1 As Image = My.Resources.information
        Dim Bild_ohne_Info_1 As Image = My.Resources.blank

        Dim counter As Integer = 0
        Dim index_neu As Integer = 1


        Dim SQL As String
        ' Index 1 lists every contact with Status '2'; any other index also requires Telefon =
        ' 'J'.
        If (ComboBox_Auswahl.SelectedIndex = 1) Then
            SQL = "SELECT * FROM Kontakt WHERE Status ='2' order by Namen;"
        Else
            SQL = "SELECT * FROM Kontakt WHERE (Status ='2'and Telefon='J') order by Namen;"
        End If
        Dim reportid, checkRows As Boolean
        ' This local Status shadows the form's Status field and holds the contact's Telefon value.
        Dim Status As String
        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()


            cmd.CommandText = SQL
            reader = cmd.ExecuteReader()
            checkRows = reader.HasRows
            With DataGridKontaktListe.Rows
                If checkRows Then

                    While reader.Read()
                        Status = reader("Telefon")
                        ' The hidden first cell holds ID_Kontakt, which the assign button later
                        ' reads; the visible text joins name and company with a space.
                        .Add(reader("ID_Kontakt"), reader("Namen") & _
                             " " & reader("Firma1"))

                        'Images setzen
                        If Status = "J" Then
                            ' Rows were cleared and are added in reader order, so counter equals
                            ' the index of the row just added; after three contacts counter is 3
                            ' and the rows used were 0, 1 and 2.
                            DataGridKontaktListe.Rows(counter).Cells(3).Value = Bild_mit_Info_1
                        Else
                            DataGridKontaktListe.Rows(counter).Cells(3).Value = Bild_ohne_Info_1
                        End If

                        counter = counter + 1
                        index_neu = index_neu + 1

                    End While
                End If
            End With
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            conn.Close()
        End Try

        index_neu = index_neu - 1

        DataGridKontaktListe.ClearSelection()
        DataGridView_Medi_Zuweisung.ClearSelection()
    End Function


    ''' <summary>
    ''' Creates an empty medication row, reads back its new ID and leaves the form in the unsaved
    ''' state that Butt_Schließen cleans up.
    ''' </summary>
    Function NeueMedikation()

        ' Besides filling the combo, this assigns conn.ConnectionString and cmd.Connection, which
        ' the conn.Open below relies on.
        BindCombo_Kontakte()

        Dim AES As New AEScrypt
        Dim Rückgabewert As Integer = 0
        ' The draft is encrypted with ID 0 as key, which is why LadeMediDetails(0) at the end
        ' decrypts it with 0.
        ID_Medi = 0

        Try

            conn.Open()

            ' Every column except Medi_DatumUNIX is encrypted; the date is the picker's current
            ' value and Medi_Wartezeit starts as "0" so it can later be read into the numeric
            ' control.
            cmd.CommandText = "insert into Medikation(Medi_Check,Medi_Standort,Medi_Beleg,Medi_Datum,Medi_DatumUNIX,Medi_Bezeichnung,Medi_Wirkstoff,Medi_Menge,Medi_Charge,Medi_Wartezeit,Medi_Verabreicher,Medi_Bemerkung,Medi_Influenza,Medi_Tetanus,Medi_Herpes,Medi_Tollwut,Medi_Wurmkur) values ('" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString(DateTimePicker1.Value, ID_Medi) & "','" & _
            "1" & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("0", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & "','" & _
            AES.CryptString("", ID_Medi) & _
            "')"
            Rückgabewert = cmd.ExecuteNonQuery()

            ' The new ID is only fetched when exactly one row was inserted; otherwise ID_Medi
            ' stays 0.
            If Rückgabewert = 1 Then
                cmd.CommandText = New DBinterface().LetzteID()

                ' ExecuteScalar returns the ID this connection has just inserted.
                ID_Medi = cmd.ExecuteScalar()


            End If


            ' Marks the record as unsaved and enables the save button even if no ID could be read.
            Status = True
            ButKontaktSpeichern.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Resets the ID after a failure so later queries do not target a partial record.
            ID_Medi = 0
        Finally
            conn.Close()
        End Try

        LadeMediDetails(0)

    End Function

    ''' <summary>
    ''' Writes all form fields into the row identified by ID_Medi, encrypting each value with
    ''' ID_Medi as key, and clears the unsaved state.
    ''' </summary>
    Function SpeichernMedikation()

        Dim AES As New AEScrypt
        Dim Influenza As String
        Dim Tetanus As String
        Dim Herpes As String
        Dim Tollwut As String
        Dim Wurmkur As String

        ' Each checkbox is stored as its own letter pair, for example Influenza as "A" when
        ' checked and "B" when not; LadeMediDetails tests only for the checked letter.
        If CheckBox_Influenza.Checked = True Then
            Influenza = "A"
        Else
            Influenza = "B"
        End If

        If CheckBox_Tetanus.Checked = True Then
            Tetanus = "C"
        Else
            Tetanus = "D"
        End If

        If CheckBox_Herpes.Checked = True Then
            Herpes = "E"
        Else
            Herpes = "F"
        End If

        If CheckBox_Tollwut.Checked = True Then
            Tollwut = "G"
        Else
            Tollwut = "H"
        End If

        If CheckBox_Wurmkur.Checked = True Then
            Wurmkur = "I"
        Else
            Wurmkur = "J"
        End If

        Dim Rückgabewert As Integer = 0
        Try

            conn.Open()


            ' Medi_DatumUNIX holds the plain timestamp from GetTimestamp, while the date itself is
            ' stored encrypted; Medi_Check stores the contact list built by KontaktMedikation for
            ' the integrity test on load.
            cmd.CommandText = "update Medikation set " + _
            "Medi_Datum = '" & AES.CryptString(DateTimePicker1.Text, ID_Medi) & "'," & _
            "Medi_DatumUNIX = '" & GetTimestamp(DateTimePicker1.Text) & "'," & _
            "Medi_Bezeichnung = '" & AES.CryptString(TextBox_Bezeichnung.Text, ID_Medi) & "'," & _
            "Medi_Wirkstoff = '" & AES.CryptString(Text_Wirkstoff.Text, ID_Medi) & "'," & _
            "Medi_Menge = '" & AES.CryptString(Text_Menge.Text, ID_Medi) & "'," & _
            "Medi_Charge = '" & AES.CryptString(Text_Charge.Text, ID_Medi) & "'," & _
            "Medi_Beleg = '" & AES.CryptString(TextBox_Abgabebeleg.Text, ID_Medi) & "'," & _
            "Medi_Wartezeit = '" & AES.CryptString(NumericUpDown1.Value, ID_Medi) & "'," & _
            "Medi_Verabreicher = '" & AES.CryptString(ComboBox_Verabreicher.Text, ID_Medi) & "'," & _
            "Medi_Bemerkung = '" & AES.CryptString(RichTextBox_Bemerkung.Text, ID_Medi) & "'," & _
            "Medi_Standort = '" & AES.CryptString(TextBox_Standort.Text, ID_Medi) & "'," & _
            "Medi_Check = '" & AES.CryptString(Check, ID_Medi) & "'," & _
            "Medi_Influenza = '" & AES.CryptString(Influenza, ID_Medi) & "'," & _
            "Medi_Tetanus = '" & AES.CryptString(Tetanus, ID_Medi) & "'," & _
            "Medi_Herpes = '" & AES.CryptString(Herpes, ID_Medi) & "'," & _
            "Medi_Tollwut = '" & AES.CryptString(Tollwut, ID_Medi) & "'," & _
            "Medi_Wurmkur = '" & AES.CryptString(Wurmkur, ID_Medi) & "'," & _
            "Medi_Streichen = '" & AES.CryptString("N", ID_Medi) & "'," & _
            "Medi_User = '" & AES.CryptString(MDI.Benutzer_ID, ID_Medi) & "'," & _
            "Medi_Last_Change = '" & AES.CryptString(Date.Now.ToString(), ID_Medi) & "'" & _
            "where ID_Medi = '" & ID_Medi & "';"

            Rückgabewert = cmd.ExecuteNonQuery()
            ' The save button is disabled and Status cleared even when the update affected no
            ' rows, as long as no exception occurred.
            ButKontaktSpeichern.Enabled = False
            Status = False


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads the record selected by the ID_Medi field into the form, decrypting with the ID
    ''' argument as key, then sets the checkboxes and warns when the stored contact list differs
    ''' from the current one.
    ''' </summary>
    Function LadeMediDetails(ByVal ID As Integer)

        ' Runs first so Check holds the current linked contacts before it is compared with the
        ' stored value below.
        KontaktMedikation()
        ' Rebinding resets ComboBox_Verabreicher.Text to empty, so it must precede the assignment
        ' of the stored name further down.
        BindCombo_Kontakte()

        RichTextBox_Bemerkung.Text = String.Empty

        Dim AES As New AEScrypt

        Dim Influenza As String
        Dim Tetanus As String
        Dim Herpes As String
        Dim Tollwut As String
        Dim Wurmkur As String

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try

            conn.Open()


            cmd.CommandText = "SELECT * FROM Medikation where ID_Medi = '" & ID_Medi & "';"
            reader = cmd.ExecuteReader()
            ' The return value of Read is not checked; when no row matches, the first field access
            ' throws and the catch shows the error.
            reader.Read()

            DateTimePicker1.Value = CDate(AES.DecryptString(reader("Medi_Datum"), ID))
            TextBox_Bezeichnung.Text = AES.DecryptString(reader("Medi_Bezeichnung"), ID)
            Text_Wirkstoff.Text = AES.DecryptString(reader("Medi_Wirkstoff"), ID)
            Text_Menge.Text = AES.DecryptString(reader("Medi_Menge"), ID)
            Text_Charge.Text = AES.DecryptString(reader("Medi_Charge"), ID)
            ' The decrypted string is converted implicitly to the decimal Value, which raises an
            ' error if it is not a number within the control's range.
            NumericUpDown1.Value = AES.DecryptString(reader("Medi_Wartezeit"), ID)
            ComboBox_Verabreicher.Text = AES.DecryptString(reader("Medi_Verabreicher"), ID)
            RichTextBox_Bemerkung.Text = AES.DecryptString(reader("Medi_Bemerkung"), ID)
            Influenza = AES.DecryptString(reader("Medi_Influenza"), ID)
            Tetanus = AES.DecryptString(reader("Medi_Tetanus"), ID)
            Herpes = AES.DecryptString(reader("Medi_Herpes"), ID)
            Tollwut = AES.DecryptString(reader("Medi_Tollwut"), ID)
            Wurmkur = AES.DecryptString(reader("Medi_Wurmkur"), ID)
            TextBox_Abgabebeleg.Text = AES.DecryptString(reader("Medi_Beleg"), ID)
            TextBox_Standort.Text = AES.DecryptString(reader("Medi_Standort"), ID)
            CheckDB = AES.DecryptString(reader("Medi_Check"), ID)
            reader.Close()

            'Influenza
            If Influenza = "A" Then
                CheckBox_Influenza.Checked = True
            Else
                CheckBox_Influenza.Checked = False
            End If

            'Tetanus
            If Tetanus = "C" Then
                CheckBox_Tetanus.Checked = True
            Else
                CheckBox_Tetanus.Checked = False
            End If

            'Herpes
            If Herpes = "E" Then
                CheckBox_Herpes.Checked = True
            Else
                CheckBox_Herpes.Checked = False
            End If

            'Tollwut
            If Tollwut = "G" Then
                CheckBox_Tollwut.Checked = True
            Else
                CheckBox_Tollwut.Checked = False
            End If

            'Wurmkur
            If Wurmkur = "I" Then
                CheckBox_Wurmkur.Checked = True
            Else
                CheckBox_Wurmkur.Checked = False
            End If

            'Sicherheitsabfrage, ob DB-Eintrag manipuliert wurde
            If Check = CheckDB Then

            Else
                MessageBox.Show( _
                    "Die Einträge dieser Medikation wurden manipuliert!", _
                    "Manipulation", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Warning)
            End If


        Catch ex As Exception
            MessageBox.Show( _
                ex.Message, _
                "Fehler LoadMediketionDetails", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Warning)
            reader.Close()
        Finally
            reader.Close()
            conn.Close()

        End Try


        KontaktMedikation()

    End Function

    ''' <summary>
    ''' Saves and closes; because SpeichernMedikation clears Status first, the draft record is not
    ''' deleted.
    ''' </summary>
    Private Sub ButKontaktSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktSpeichern.Click


        SpeichernMedikation()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Links every selected contact of DataGridKontaktListe to the current medication by inserting
    ''' a Pferd_Medi row holding the contact ID, ID_Medi and the contact's name and company.
    ''' </summary>
    Private Sub ButTerminBenutzerauswählen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButTerminBenutzerauswählen.Click


        If DataGridKontaktListe.CurrentRow IsNot Nothing Then
            ID_Kontakt = DataGridKontaktListe.CurrentRow.Cells(0).Value.ToString
        End If
        Dim rows_affected, Name_Pferd As Integer
        Dim Pferd_Name As String

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        ' Iterates the selection from last to first; each pass opens and closes the connection
        ' twice, once for the lookup and once for the insert.
        For i As Integer = (DataGridKontaktListe.SelectedRows.Count - 1) To 0 Step -1


            ID_Kontakt = DataGridKontaktListe.SelectedRows(i).Cells(0).Value.ToString

            Try
                conn.Open()
                cmd.CommandText = "select Namen,Firma1 from Kontakt where ID_Kontakt ='" & ID_Kontakt & "';"

                reader = cmd.ExecuteReader()

                reader.Read()

                ' Builds the same "name company" text shown in the contact list; it becomes the
                ' display name in the assignment grid.
                Pferd_Name = reader("Namen") & " " & reader("Firma1")

            Catch ex As Exception
                MsgBox(ex.Message)
                reader.Close()
            Finally
                reader.Close()
                conn.Close()
            End Try

            Try

                conn.Open()

                cmd.CommandText = "insert into Pferd_Medi (Medi_ID_Kontakt,Medi_ID_Medi,Medi_Name_Nummer) values('" & ID_Kontakt & "', '" & _
                ID_Medi & "', @Name_Nummer)"
                ' Parameters are cleared before adding and again in Finally, because cmd is shared
                ' and a leftover @Name_Nummer would accompany later commands.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Name_Nummer", Pferd_Name)
                rows_affected = cmd.ExecuteNonQuery()

                If rows_affected > 0 Then
                End If

            Catch ex As Exception

                MsgBox(ex.Message)
            Finally
                cmd.Parameters.Clear()
                conn.Close()

            End Try

        Next
        ' Refreshes the assignment grid and Check so a later save stores the new contact list.
        KontaktMedikation()
    End Sub

    ''' <summary>
    ''' Removes the selected contacts from the current medication by deleting their Pferd_Medi rows,
    ''' one delete per selected row.
    ''' </summary>
    Private Sub ButButTerminBenutzerentfernen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButButTerminBenutzerentfernen.Click

        Dim rows_affected As Integer

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn


        For i As Integer = (DataGridView_Medi_Zuweisung.SelectedRows.Count - 1) To 0 Step -1
            Try
                ID_Kontakt = DataGridView_Medi_Zuweisung.SelectedRows(i).Cells(0).Value.ToString

                conn.Open()
                ' Both IDs are inserted without quotes, so ID_Kontakt from the hidden first cell
                ' must be numeric for the statement to parse.
                cmd.CommandText = "delete from Pferd_Medi where Medi_ID_Kontakt = " & ID_Kontakt & " and Medi_ID_Medi = " & ID_Medi

                rows_affected = cmd.ExecuteNonQuery()

                If rows_affected > 0 Then
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                conn.Close()
            End Try
        Next
        KontaktMedikation()
    End Sub

    ''' <summary>
    ''' Reloads the contacts linked to ID_Medi into DataGridView_Medi_Zuweisung and rebuilds Check
    ''' from their names.
    ''' </summary>
    Function KontaktMedikation()

        DataGridView_Medi_Zuweisung.Rows.Clear()
        DataGridView_Medi_Zuweisung.ColumnCount = 2

        Dim dataGridViewStyle1 As DataGridViewCellStyle
        ' The style is taken from DataGridKontaktListe, so the red header colour is applied to
        ' that grid rather than to the assignment grid.
        dataGridViewStyle1 = DataGridKontaktListe.ColumnHeadersDefaultCellStyle

        dataGridViewStyle1.BackColor = Color.DarkRed
        dataGridViewStyle1.ForeColor = Color.White

        With DataGridView_Medi_Zuweisung
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Namen"
            .Columns(0).Visible = False
            .Columns(1).Width = 100
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = True
        End With

        Dim value As String

        Dim checkRows As Boolean
        ' Reset before reading, so with no linked contacts Check stays empty; two links named "A"
        ' and "B" give "A;B;".
        Check = String.Empty

        Dim counter As Integer = 0
        Dim index_neu As Integer = 1
        ' Sorting by name keeps Check in a stable order, so the same set of links always produces
        ' the same string.
        Dim SQL As String = "SELECT Medi_ID_Kontakt,Medi_Name_Nummer from Pferd_Medi where Medi_ID_Medi = '" & ID_Medi & "' order by Medi_Name_Nummer;"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()


            cmd.CommandText = SQL
            reader = cmd.ExecuteReader()
            checkRows = reader.HasRows
            With DataGridView_Medi_Zuweisung.Rows
                If checkRows Then
                    While reader.Read()
                        value = reader("Medi_Name_Nummer")
                        .Add(reader("Medi_ID_Kontakt"), value)
                        Check &= value & ";"
                        counter = counter + 1
                        index_neu = index_neu + 1
                    End While
                End If
            End With
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
        index_neu = index_neu - 1

        DataGridView_Medi_Zuweisung.ClearSelection()

    End Function
    ''' <summary>
    ''' Loads contacts with Status '0' or '1' into a DataTable and binds it to
    ''' ComboBox_Verabreicher, showing names and returning ID_Kontakt as SelectedValue.
    ''' </summary>
    Private Function BindCombo_Kontakte()

        Dim SQL As String
        Dim ds As DataSet = New DataSet("BindingCombo")

        Dim dt As DataTable = New DataTable("Bind")
        Dim dc_ID As DataColumn = New DataColumn("ID_Kontakt")
        dc_ID.DataType = GetType(System.Int32)

        Dim dc_Name As DataColumn = New DataColumn("Namen")
        dc_Name.DataType = GetType(System.String)

        dt.Columns.Add(dc_ID)
        dt.Columns.Add(dc_Name)
        ds.Tables.Add(dt)


        Dim checkRows As Boolean
        Dim r_Index As Integer = 0

        SQL = "SELECT  ID_Kontakt,Namen FROM Kontakt where Status = '0' or Status = '1' order by Namen asc"

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            conn.Open()

            cmd.CommandText = SQL
            reader = cmd.ExecuteReader()

            checkRows = reader.HasRows
            If checkRows Then
                While reader.Read()
                    dt.Rows.Add(reader("ID_Kontakt"), reader("Namen"))
                End While
            End If

            reader.Close()

        Catch myerror As Common.DbException
            MessageBox.Show(myerror.Message, "Fehler: Funktion BindCombo_Pferde_Kontakte()", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try


        With ComboBox_Verabreicher
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "Namen"
            .ValueMember = "ID_Kontakt"
            ' Clears the text so no contact appears preselected after binding.
            .Text = String.Empty
        End With


    End Function

    ''' <summary>
    ''' Closes the form; while Status is still True the unsaved draft and all its Pferd_Medi links
    ''' are deleted first.
    ''' </summary>
    Private Sub Butt_Schließen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Butt_Schließen.Click

        Dim rows_affected As Integer

        'Wenn noch nicht gespeichert, löschen
        If Status = True Then

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            Try
                conn.Open()
                cmd.CommandText = "delete from Medikation where ID_Medi = " & ID_Medi

                rows_affected = cmd.ExecuteNonQuery()

                If rows_affected > 0 Then

                End If

                cmd.CommandText = "delete from Pferd_Medi where Medi_ID_Medi = " & ID_Medi

                rows_affected = cmd.ExecuteNonQuery()

                If rows_affected > 0 Then

                End If

            Catch ex As Exception
                MsgBox(ex.Message)
                ' Returning from the catch skips Me.Close, so the form stays open after a failed
                ' delete; the Finally block still closes the connection.
                Return
            Finally
                conn.Close()
            End Try

        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Opens the Kontakt form for the chosen administering contact; nothing happens when the combo
    ''' text is empty.
    ''' </summary>
    Private Sub Button_Kontakt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Kontakt.Click

        If Me.ComboBox_Verabreicher.Text = "" Then
            Return
        End If

        Dim value As Integer
        ' SelectedValue is the bound ID_Kontakt and is converted implicitly to Integer.
        value = ComboBox_Verabreicher.SelectedValue

        Kontakt.id(value)
        ' The ID is set before Show and KontaktDetails runs after it, so the details load for the
        ' chosen contact.
        Kontakt.Show(MyBase.DockPanel)
        Kontakt.KontaktDetails()

    End Sub

    ''' <summary>
    ''' A double-click runs the same logic as the assign button for the current selection.
    ''' </summary>
    Private Sub DataGridKontaktListe_CellDoubleClick( _
    ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DataGridKontaktListe.CellDoubleClick

        ButTerminBenutzerauswählen.PerformClick()

    End Sub

    ''' <summary>
    ''' A double-click runs the same logic as the remove button for the current selection.
    ''' </summary>
    Private Sub DataGridView_Medi_Zuweisung_CellDoubleClick( _
    ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DataGridView_Medi_Zuweisung.CellDoubleClick

        ButButTerminBenutzerentfernen.PerformClick()

    End Sub

	''' <summary>
	''' Reloads the contact list with the filter that matches the newly selected index.
	''' </summary>
	Private Sub ComboBox_Auswahl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Auswahl.SelectedIndexChanged

		LadeKontaktListe()

	End Sub

	''' <summary>
	''' Selecting all rows here lets the assign button link every listed contact at once.
	''' </summary>
	Private Sub CheckBox_Alle_Pferdebestand_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Alle_Pferdebestand.CheckedChanged

		If CheckBox_Alle_Pferdebestand.Checked Then
			DataGridKontaktListe.SelectAll()
		Else
			DataGridKontaktListe.ClearSelection()
		End If

	End Sub

	''' <summary>
	''' Selecting all rows here lets the remove button unlink every assigned contact at once.
	''' </summary>
	Private Sub CheckBox_Alle_Auswahl_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Alle_Auswahl.CheckedChanged


		If CheckBox_Alle_Auswahl.Checked Then
			DataGridView_Medi_Zuweisung.SelectAll()
		Else
			DataGridView_Medi_Zuweisung.ClearSelection()
		End If

	End Sub
End Class
