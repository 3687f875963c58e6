' Loads one horse record from the Kontakt table into the detail view of the docked Pferde form and
' then refreshes the form's dependent lists. PferdeDetails checks a user right and resets the view
' to its read-only state with empty fields. It then reads the row for ID_Kontakt through the
' form's shared connection, command and reader. Several contact columns hold horse data or the IDs
' of related contacts, and follow-up queries on the same command turn those IDs into names. The
' field load and the list load each have their own error handler, so a failed field load still
' lets the checkboxes and lists run.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports ReportPrinting
Imports Calendar
Imports System.Security.Cryptography
Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class Pferde
    Inherits DockContent


#Region "Subs und Funktionen"

#Region "Kontakt"

#Region "Detailansicht"

    ''' <summary>
    ''' Expects ID_Kontakt to hold the horse's contact ID before the call. The method overwrites
    ''' ID_Kontakt, Kontakt_ID and Status from the loaded row, and it returns no value.
    ''' </summary>
    Public Overridable Function PferdeDetails()

        ' When the rights string has N at index 47, the method leaves before touching any control,
        ' so the view keeps whatever it showed before.
        If My.Forms.MDI.RechteString(47) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        Dim SK As String
        Dim Favorit As String
        Dim Telefon As String
        Dim Email As String
        Dim Lieferant As String
        Dim Briefanrede As String


        Dim Besitzer As String
        Dim Züchter As String
        Dim Schmied As String
        Dim TA As String
        Dim SB_1 As String
        Dim SB_2 As String
        Dim kategorie As Integer

        ' The flag stays False for the whole load and is set back to True at the very end, after a
        ' successful load as well as after a failed one.
        Stammbaum_laden_sperr_flag = False
        KontaktStatusFlag = True
        TabControl1.Enabled = True
        TabControl2.Enabled = True

        Dim HEUTE As Date = Date.Today
        Dim Tag As Integer = Date.Today.Day
        Dim JahresTag As Integer = Date.Today.DayOfYear
        ' The start dates come from subtracting the day number minus one. On day 74 of the year,
        ' today minus 73 days is day 1, and a month-day of 15 gives the 1st of the month.
        Dim MonatsAnfang As Date = (Date.Today.AddDays(-1 * Tag + 1))
        Dim JahresAnfang As Date = (Date.Today.AddDays(-1 * JahresTag + 1))
        Dim JahresAnfang2 As Date = JahresAnfang.AddYears(1)
        ' The Deckliste range covers the whole current calendar year, from the first day to the
        ' day before next year's first day.
        DateTimePicker_Von_Deckliste.Value = JahresAnfang
        DateTimePicker_Bis_Deckliste.Value = JahresAnfang2.AddDays(-1)

        TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0

        TabControl3.SelectedIndex = 0
        TabControl4.SelectedIndex = 0

        ' Puts the toolbar into view mode: Ändern is shown, Speichern and its separator are
        ' hidden, and the record actions are enabled.
        ToolStripButton_Ändern.Enabled = True
        ToolStripButton_Ändern.Visible = True
        ToolStripButton_Speichern.Visible = False
        ToolStripSeparator1.Visible = False
        ToolStripButton_Löschen.Enabled = True
        ToolStripDropDownButton_Drucken.Enabled = True
        ToolStripButton_Memo_neu.Enabled = True
        ToolStripButton_neu_Termin.Enabled = True
        ToolStripButton_Wiedervorlage.Enabled = True

        '' ---------------------------------- Hier alle Textboxen, Combos, Checkboxen der Detailansicht leeren ------------------

        Text_Pferdenamen.Enabled = True
        Text_Lebensnummer.Enabled = True

        ' This default stays visible if the load fails before the stock check further down
        ' replaces it.
        Label_Boxenname.Text = "Nicht im Bestand"

        Label_nächste_Rosse.Text = "k.A."
        Label_nächste_Wurmkur.Text = "k.A."
        Label_nächster_Impftermin.Text = "k.A."
        Label_nächster_Schmiedtermin.Text = "k.A."

        TextKontaktnummer.Text = String.Empty
        Text_Pferdenamen.Text = String.Empty
        Text_Lebensnummer.Text = String.Empty
        Text_Rasse.Text = String.Empty
        Text_Zuchtverband.Text = String.Empty
        TextGeburtstag.Text = String.Empty
        TextBox_Chipnummer.Text = String.Empty
        Text_Stockmass.Text = String.Empty
        TextBox_Farbe.Text = String.Empty

        ComboBoxSB_1.Text = String.Empty
        ComboBoxSB_2.Text = String.Empty
        ComboBox_Besitzer.Text = String.Empty
        ComboBox_Schmied.Text = String.Empty
        ComboBox_TA.Text = String.Empty
        ComboBox_Zuechter.Text = String.Empty

        TextBox_SB_3.Text = String.Empty
        TextBox_SB_4.Text = String.Empty
        TextBox_SB_5.Text = String.Empty
        TextBox_SB_6.Text = String.Empty
        TextBox_SB_7.Text = String.Empty
        TextBox_SB_8.Text = String.Empty
        TextBox_SB_9.Text = String.Empty
        TextBox_SB_10.Text = String.Empty
        TextBox_SB_11.Text = String.Empty
        TextBox_SB_12.Text = String.Empty
        TextBox_SB_13.Text = String.Empty
        TextBox_SB_14.Text = String.Empty
        TextBox_SB_15.Text = String.Empty
        TextBox_SB_16.Text = String.Empty
        TextBox_SB_17.Text = String.Empty
        TextBox_SB_18.Text = String.Empty
        TextBox_SB_19.Text = String.Empty
        TextBox_SB_20.Text = String.Empty
        TextBox_SB_21.Text = String.Empty
        TextBox_SB_22.Text = String.Empty
        TextBox_SB_23.Text = String.Empty
        TextBox_SB_24.Text = String.Empty
        TextBox_SB_25.Text = String.Empty
        TextBox_SB_26.Text = String.Empty
        TextBox_SB_27.Text = String.Empty
        TextBox_SB_28.Text = String.Empty
        TextBox_SB_29.Text = String.Empty
        TextBox_SB_30.Text = String.Empty

        ' conn, cmd and reader are fields of the form, so every query in this method runs on the
        ' same open connection and command object, one reader at a time.
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try

            conn.Open()
            ' The command is reused for each query, so its parameters are cleared first; otherwise
            ' the next AddWithValue would add a second @ID_Kontakt.
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT * FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader
            ' The result of Read is not checked. If no row matches, the first column access throws
            ' and the Catch below reports it, leaving the fields empty.
            reader.Read()
            ' Columns assigned directly must not be NULL, because VB cannot convert DBNull to
            ' String or Integer. A NULL stops the field load at that column, while columns read
            ' through ToString turn NULL into empty text.
            Status = reader("Status")
            SK = reader("SK")
            Telefon = reader("Telefon")
            Favorit = reader("Favorit")
            Email = reader("Email_3")
            Lieferant = reader("Lieferant")
            Briefanrede = reader("Briefanrede").ToString
            ID_Kontakt = reader("ID_Kontakt")
            Kontakt_ID = reader("Kontakt_ID")
            TextKontaktnummer.Text = reader("ID_Kontakt")
            TextGeburtstag.Text = reader("Geburtstag")
            Text_Pferdenamen.Text = reader("Namen")
            ' Horse data is stored in general contact columns: Firma1 holds the Lebensnummer,
            ' Firma2 the breed, Nachname the colour, Vorname the Zuchtverband, Email_2 the chip
            ' number and PLZ the Stockmaß.
            Text_Lebensnummer.Text = reader("Firma1")
            Text_Rasse.Text = reader("Firma2")
            TextBox_Farbe.Text = reader("Nachname")
            Text_Zuchtverband.Text = reader("Vorname")
            TextBox_Chipnummer.Text = reader("Email_2")
            ' Strasse holds the item index of the sex combo rather than text.
            ComboBox_Geschlecht.SelectedIndex = reader("Strasse")
            kategorie = reader("Kategorie")
            Text_Stockmass.Text = reader("PLZ")
            RichTextKontaktBemerkung.Text = reader("Bemerkung")
            RichTextBox_Gesonderte_Bemerkung.Text = reader("Bemerkung2").ToString
            RichTextBox_Futter_1.Text = reader("Futter_1").ToString
            RichTextBox_Futter_2.Text = reader("Futter_2").ToString
            RichTextBox_Futter_3.Text = reader("Futter_3").ToString
            RichTextBox_Futter_4.Text = reader("Futter_4").ToString
            RichTextBox_Futter_5.Text = reader("Futter_5").ToString
            ' These four columns hold contact IDs of the owner, farrier, vet and breeder. They are
            ' turned into names by the lookups below.
            Besitzer = reader("Handy")
            Schmied = reader("Email")
            TA = reader("Homepage")
            Züchter = reader("Telefon_2")
            ' Val of empty text is 0, so a NULL or empty ID_Trainer selects the value 0.
            ComboBox_Trainer.SelectedValue = CInt(Val(reader("ID_Trainer").ToString))

            '' Eigene Sprechblase
            SB_1 = reader("SB1")
            SB_2 = reader("SB2")
            TextBox_SB_3.Text = reader("SB3")
            TextBox_SB_4.Text = reader("SB4")
            TextBox_SB_5.Text = reader("SB5")
            TextBox_SB_6.Text = reader("SB6")
            TextBox_SB_7.Text = reader("SB7")
            TextBox_SB_8.Text = reader("SB8")
            TextBox_SB_9.Text = reader("SB9")
            TextBox_SB_10.Text = reader("SB10")
            TextBox_SB_11.Text = reader("SB11")
            TextBox_SB_12.Text = reader("SB12")
            TextBox_SB_13.Text = reader("SB13")
            TextBox_SB_14.Text = reader("SB14")
            TextBox_SB_15.Text = reader("SB15")
            TextBox_SB_16.Text = reader("SB16")
            TextBox_SB_17.Text = reader("SB17")
            TextBox_SB_18.Text = reader("SB18")
            TextBox_SB_19.Text = reader("SB19")
            TextBox_SB_20.Text = reader("SB20")
            TextBox_SB_21.Text = reader("SB21")
            TextBox_SB_22.Text = reader("SB22")
            TextBox_SB_23.Text = reader("SB23")
            TextBox_SB_24.Text = reader("SB24")
            TextBox_SB_25.Text = reader("SB25")
            TextBox_SB_26.Text = reader("SB26")
            TextBox_SB_27.Text = reader("SB27")
            TextBox_SB_28.Text = reader("SB28")
            TextBox_SB_29.Text = reader("SB29")
            TextBox_SB_30.Text = reader("SB30")

            reader.Close()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", SB_1)
            reader = cmd.ExecuteReader
            ' HasRows is read before Read moves to the row. A name is shown only when a row exists
            ' and the ID is above 0, so an ID of 0 gives an empty combo even if a contact with ID
            ' 0 existed.
            Dim HasRows = reader.HasRows
            reader.Read()
            If HasRows = True Then
                ' The ID is a string here, and VB compares it with 0 as a number; text that is not
                ' numeric throws and ends the field load.
                If SB_1 > 0 Then

                    ComboBoxSB_1.Text = reader("Namen")

                Else


                    ComboBoxSB_1.Text = ""

                End If
            Else

                ComboBoxSB_1.Text = ""

            End If

            reader.Close()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", SB_2)
            reader = cmd.ExecuteReader
            HasRows = reader.HasRows
            reader.Read()
            If HasRows = True Then
                If SB_2 > 0 Then

                    ComboBoxSB_2.Text = reader("Namen")

                Else


                    ComboBoxSB_2.Text = ""

                End If
            Else

                ComboBoxSB_2.Text = ""

            End If

            ' The owner, breeder, farrier and vet lookups below repeat the same pattern, each
            ' closing the previous reader first because the connection serves one open reader at a
            ' time.
            reader.Close()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", Besitzer)
            reader = cmd.ExecuteReader
            HasRows = reader.HasRows
            reader.Read()
            If HasRows = True Then
                If Besitzer > 0 Then

                    ComboBox_Besitzer.Text = reader("Namen")

                Else


                    ComboBox_Besitzer.Text = ""

                End If
            Else

                ComboBox_Besitzer.Text = ""

            End If

            reader.Close()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", Züchter)
            reader = cmd.ExecuteReader
            HasRows = reader.HasRows
            reader.Read()
            If HasRows = True Then
                If Züchter > 0 Then

                    ComboBox_Zuechter.Text = reader("Namen")

                Else


                    ComboBox_Zuechter.Text = ""

                End If
            Else

                ComboBox_Zuechter.Text = ""

            End If

            reader.Close()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", Schmied)
            reader = cmd.ExecuteReader
            HasRows = reader.HasRows
            reader.Read()
            If HasRows = True Then
                If Schmied > 0 Then

                    ComboBox_Schmied.Text = reader("Namen")

                Else


                    ComboBox_Schmied.Text = ""

                End If
            Else

                ComboBox_Schmied.Text = ""

            End If

            reader.Close()
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT Namen FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", TA)
            reader = cmd.ExecuteReader
            HasRows = reader.HasRows
            reader.Read()
            If HasRows = True Then
                If TA > 0 Then

                    ComboBox_TA.Text = reader("Namen")

                Else


                    ComboBox_TA.Text = ""

                End If
            Else

                ComboBox_TA.Text = ""

            End If

            ' Kategorie Holen

            reader.Close()
            cmd.Parameters.Clear()
            ' Kategorie holds the category ID. Its text comes from Pferd_Kat, with 0 or a missing entry
            ' giving an empty combo.
            cmd.CommandText = "SELECT Wert FROM Pferd_Kat where ID = @ID;"
            cmd.Parameters.AddWithValue("@ID", kategorie)
            reader = cmd.ExecuteReader
            HasRows = reader.HasRows

            reader.Read()
            If HasRows = True Then
                If kategorie > 0 Then

                    ComboBox_Kategorie.Text = reader("Wert")


                Else


                    ComboBox_Kategorie.Text = ""

                End If
            Else
                ComboBox_Kategorie.Text = ""
            End If

            reader.Close()

            ' The box is shown only if the horse is in stock on today's date. Tag holds the box
            ' ID, with 0 when the horse is not in stock.
            Dim pi As New PferdeInfo
            If pi.Get_IstImBestand(ID_Kontakt, Date.Today) Then
                Label_Boxenname.Text = pi.Get_Pferd_Box_String(ID_Kontakt)
                Label_Boxenname.Tag = pi.Get_Pferd_Box_ID(ID_Kontakt)
            Else
                Label_Boxenname.Text = "Nicht aktuell im Bestand!"
                Label_Boxenname.Tag = 0
            End If


            reader.Close()

        Catch ex As Exception
            ' After the message the method continues, and fields not reached keep their cleared or
            ' defaults.
            MessageBox.Show(ex.Message, "Fehler LoadKontaktDetails", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            reader.Close()
            conn.Close()
            cmd.Parameters.Clear()
        End Try

        ' If the field load failed, these locals may still be Nothing. Nothing never equals J, so
        ' the checkbox is then unchecked. Each flag counts as set only for exactly J.
        If Lieferant = "J" Then
            CheckBox_Verleihpferd.Checked = True
        Else
            CheckBox_Verleihpferd.Checked = False
        End If

        ' SK maps to Pensionspferd, Favorit to Schulpferd, Telefon to Bestandsbuchpflichtig and
        ' Email_3 to Trächtig.
        If SK = "J" Then
            CheckBox_Pensionspferd.Checked = True
        Else
            CheckBox_Pensionspferd.Checked = False
        End If

        If Favorit = "J" Then
            CheckBox_Schulpferd.Checked = True

        Else
            CheckBox_Schulpferd.Checked = False
        End If

        If Telefon = "J" Then
            CheckBox_Bestandsbuchpflichtig.Checked = True

        Else
            CheckBox_Bestandsbuchpflichtig.Checked = False
        End If

        If Email = "J" Then
            CheckBox_Trächtig.Checked = True

        Else
            CheckBox_Trächtig.Checked = False
        End If

        ' Briefanrede is the J/N flag "in Ausbildung", the one the list's node "Ausbildung und
        ' Training" reads.
        CheckBox_Beritt.Checked = (Briefanrede = "J")

        Try


            ' The dependent lists load one after another using the ID_Kontakt and Kontakt_ID taken
            ' from the row above. An exception in any loader skips every loader after it.
            LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)

            KontakteTermine()

            KontakteReitstunden()

            Kontakte_Verleih_Pferd()

            KontakteDMS()

            KontakteMedikation()

            Pferd_Rosse()
            Pferd_Abfohlen()

            Pferd_Besamen()

            Pferd_Impfung()

            Pferd_Schmied()

            Pferd_Wurmkur()

            Pferd_Deckliste()

            ' Stammbaumverbindung
            LadeNachkommenListeStute(ID_Kontakt)
            LadeNachkommenListeHengst(ID_Kontakt)


        Catch ex As Exception

            ' On failure the memo area is cleared, and the flag is set to True here as well as
            ' after the Try.
            ClearMemo()
            MessageBox.Show(ex.Message, "Fehler LoadKontakt Memo,Termine,DMS in Kontaktdetails", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Stammbaum_laden_sperr_flag = True

        Finally

            conn.Close()

        End Try
        ' The connection is closed again in case a loader left it open.
        conn.Close()
        Stammbaum_laden_sperr_flag = True

    End Function

#End Region



#End Region

#End Region

End Class
