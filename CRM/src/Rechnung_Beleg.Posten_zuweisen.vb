' Assigns the open, billable postings of the selected contact or horse to the current invoice. It
' also fills the controls this invoice form uses to choose the client company, the horse filter
' and the contact. Alle_Posten_Rechnung_zuweisen first deletes the invoice's existing
' Rechnung_Posten links. It then reads the Posten table using filters from ComboBox_Mandant,
' ComboBox_Filter and the date pickers, and links each qualifying posting through Artikel_Buchung
' and Rechnung_Posten. BindComboMandant and BindCombo_Pferde fill those two combo boxes; the horse
' list's leading "all" row at index 0 sends the assignment query down its per-contact branch.
' Choosing a contact stores ID_Kontakt, shows its data and then reruns the assignment.
Imports System.Data.SqlClient

Partial Public Class Rechnung_Beleg
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent


    ''' <summary>
    ''' Rebuilds the links from scratch: old links are removed first, so calling it again for the
    ''' same invoice replaces links rather than adding duplicates. Postings are counted in a first
    ''' pass and collected into arrays in a second pass that uses the same stock test. Only after
    ''' that reader is closed does cmd run the updates on the same connection.
    ''' </summary>
    Public Function Alle_Posten_Rechnung_zuweisen()
        ' Zur Prüfung ob eine Rechnung möglich ist
        DBconnect()

        Dim up_reader As Boolean
        Dim Anzahl_Posten As Integer = 0

        Dim ID_Posten As String
        Dim ID_Artikel As String

        'Rechnung_Posten (ID_Rechnung bigint  IDENTITY,ID_Posten bigint,
        Dim Posten_string As String
        Dim ID_Pferd As String
        'Variablen für die Preise
        Dim Posten As New PostenInfo
        Dim Artikel As New ArtikelInfo

        Dim Anzahl_erfüllte_Posten_in_Berechnung As Integer = 0

        Dim Anzahl_Pferde_in_ComboBox As Integer = 0
        ' Default client company, used when the combo box value cannot be read.
        Dim ID_Mandant As Integer = 1
        Try
            conn2.ConnectionString = DatenbankString
            cmd2.Connection = conn2
            conn2.Open()
            ' Clears the invoice's previous posting links before anything is selected again. An
            ' error here is only shown and the method carries on with the selection.
            cmd2.CommandText = "delete from Rechnung_Posten where ID_Rechnung = @ID_Rechnung;"
            cmd2.Parameters.Clear()
            cmd2.Parameters.AddWithValue("@ID_Rechnung", ID_Rechnung)
            cmd2.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn2.Close()
        End Try

        ' If SelectedValue cannot be converted to Integer, the company falls back to 1.
        Try
            ID_Mandant = ComboBox_Mandant.SelectedValue
        Catch ex As Exception
            ID_Mandant = 1
        End Try

        Try

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            Dim Strings_Rechnung_Posten() As String
            Dim Strings_Posten() As String
            Dim zähler As Integer

            ' There are four query variants: with or without the date range, and either all
            ' postings of ID_Kontakt (filter index 0, the "all" row from BindCombo_Pferde) or only
            ' those of the horse whose ID is the filter's selected value. Every variant requires
            ' Berechnen = 'J', Status = '0' and Zahlart >= '2', and sorts newest first.
            If CheckBox_Datumsfilter.Checked = True Then
                Select Case ComboBox_Filter.SelectedIndex
                    Case 0 'Alle Pferde auswählen...

                        Posten_string = "SELECT * FROM Posten where ID_Mandant = @ID_Mandant and Zahlart >= '2' and Berechnen ='J' and ((UNIXDatum >= @Von and UNIXDatum <= @Bis)and Status='0' and ID_Kontakt = @ID_Kontakt) order by UNIXDatum desc;"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ID_Mandant", ID_Mandant)
                        ' The lower bound is moved back one day, so with Von on the 10th and Bis
                        ' on the 20th the range starts at the timestamp for the 9th.
                        cmd.Parameters.AddWithValue("@Von", GetTimestamp(DateTimePicker_Posten_Von.Value.AddDays(-1).ToString))
                        cmd.Parameters.AddWithValue("@Bis", GetTimestamp(DateTimePicker_Posten_Bis.Value.ToString))
                        cmd.Parameters.AddWithValue("@ID_Kontakt", If(ID_Kontakt, ""))
                    Case Else 'Ansonsten nur einen einzigen Pferd auswählen! Das geht alles aus der Auswahl heraus.
                        Posten_string = "SELECT * FROM Posten where ID_Mandant = @ID_Mandant and Zahlart >= '2' and Berechnen ='J' and ((UNIXDatum >= @Von and UNIXDatum <= @Bis)and Status='0' and ID_Pferd = @ID_Pferd) order by UNIXDatum desc;"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ID_Mandant", ID_Mandant)
                        cmd.Parameters.AddWithValue("@Von", GetTimestamp(DateTimePicker_Posten_Von.Value.AddDays(-1).ToString))
                        cmd.Parameters.AddWithValue("@Bis", GetTimestamp(DateTimePicker_Posten_Bis.Value.ToString))
                        cmd.Parameters.AddWithValue("@ID_Pferd", If(ComboBox_Filter.SelectedValue, ""))
                End Select
            Else
                Select Case ComboBox_Filter.SelectedIndex
                    Case 0 'Alle Pferde auswählen...

                        Posten_string = "SELECT * FROM Posten where ID_Mandant = @ID_Mandant and Zahlart >= '2' and Berechnen ='J' and Status = '0' and ID_Kontakt = @ID_Kontakt order by UNIXDatum desc;"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ID_Mandant", ID_Mandant)
                        cmd.Parameters.AddWithValue("@ID_Kontakt", If(ID_Kontakt, ""))
                    Case Else 'Ansonsten nur einen einzigen Pferd auswählen! Das geht alles aus der Auswahl heraus.
                        Posten_string = "SELECT * FROM Posten where ID_Mandant = @ID_Mandant and Zahlart >= '2' and Berechnen ='J' and Status = '0' and ID_Pferd = @ID_Pferd order by UNIXDatum desc;"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ID_Mandant", ID_Mandant)
                        cmd.Parameters.AddWithValue("@ID_Pferd", If(ComboBox_Filter.SelectedValue, ""))
                End Select
            End If
            cmd.CommandText = Posten_string
            reader = cmd.ExecuteReader
            up_reader = reader.HasRows
            If up_reader Then
                ' This first pass only counts qualifying postings so the arrays can be sized; the
                ' second pass below applies the same rule again.
                Do While reader.Read
                    ID_Posten = reader.Item("ID_Posten")
                    ID_Artikel = reader.Item("ID_Artikel")
                    ID_Pferd = reader.Item("ID_Pferd")
                    'Ist es ein Artikel mit Bestandskontrolle --> Sind Artikel auf Lager (verfügbar - reserviert) > 0 oder nicht?

                    If ID_Artikel > 0 Then
                        If Artikel.Get_Artikel_Bestandskontrolle(ID_Artikel) = True Then
                            If Artikel.Get_Lagerbestand_verfügbar(ID_Artikel) - Artikel.Get_Lagerbestand_reserviert(ID_Artikel) > 0 Then
                                'Artikel auf Lager jetzt nur noch zählen ob genug Lagerbestand vorhanden ist!
                                Anzahl_Posten = Anzahl_Posten + 1
                            End If
                        Else
                            'Es soll nun jetzt jeder Posten gezählt werden!
                            Anzahl_Posten = Anzahl_Posten + 1
                        End If
                    Else
                        'Es soll nun jetzt jeder Posten gezählt werden!
                        Anzahl_Posten = Anzahl_Posten + 1
                    End If


                    Anzahl_Pferde_in_ComboBox = ID_Pferd


                Loop

            End If
            reader.Close()

            ' ReDim takes the upper bound, so each array gets Anzahl_Posten + 1 slots and the last
            ' one stays empty; only indices 0 to Anzahl_Posten - 1 are filled and read.
            ReDim Strings_Rechnung_Posten(Anzahl_Posten)
            ReDim Strings_Posten(Anzahl_Posten)

            zähler = 0
            cmd.CommandText = Posten_string
            ' Runs the same query with the same parameters again because the first reader has been
            ' consumed. zähler is the next free array index.
            reader = cmd.ExecuteReader
            up_reader = reader.HasRows
            If up_reader Then
                Do While reader.Read
                    ID_Posten = reader.Item("ID_Posten")
                    ID_Artikel = reader.Item("ID_Artikel")


                    If ID_Artikel > 0 Then
                        If Artikel.Get_Artikel_Bestandskontrolle(ID_Artikel) = True Then
                            If Artikel.Get_Lagerbestand_verfügbar(ID_Artikel) - Artikel.Get_Lagerbestand_reserviert(ID_Artikel) > 0 Then
                                'Artikel auf Lager jetzt nur noch zählen ob genug Lagerbestand vorhanden ist!
                                Strings_Rechnung_Posten(zähler) = ID_Posten
                                Strings_Posten(zähler) = ID_Artikel
                                zähler = zähler + 1
                            End If
                        Else
                            'Es soll nun jetzt jeder Posten gezählt werden!
                            Strings_Rechnung_Posten(zähler) = ID_Posten
                            Strings_Posten(zähler) = ID_Artikel
                            zähler = zähler + 1
                        End If
                    Else
                        'Es soll nun jetzt jeder Posten gezählt werden!
                        Strings_Rechnung_Posten(zähler) = ID_Posten
                        Strings_Posten(zähler) = ID_Artikel
                        zähler = zähler + 1
                    End If
                Loop
            End If
            reader.Close()

            'Für eigentliche Funktion für jeden Posten auf jeden Fall Rechnung_Posten berechnen!
            If Anzahl_Posten <> 0 Then
                zähler = 1
                ' zähler runs from 1 to Anzahl_Posten and indexes the arrays at zähler - 1; with 2
                ' postings it reads slots 0 and 1 and ends at 3.
                Do While Not zähler > Anzahl_Posten
                    If Posten.Is_In_Vorbereitung(Strings_Rechnung_Posten(zähler - 1)) = False Then
                        cmd.CommandText = "Update Artikel_Buchung set ID_Rechnung = @ID_Rechnung, Buchungsstatus ='1', Last_Change = @Last_Change, EquusUser = @EquusUser where ID_Posten = @ID_Posten ;"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ID_Rechnung", If(ID_Rechnung, ""))
                        cmd.Parameters.AddWithValue("@Last_Change", Date.Now.ToString)
                        cmd.Parameters.AddWithValue("@EquusUser", If(MDI.Benutzer_ID, ""))
                        cmd.Parameters.AddWithValue("@ID_Posten", If(Strings_Rechnung_Posten(zähler - 1), ""))
                        cmd.ExecuteNonQuery()
                    End If
                    zähler = zähler + 1
                Loop


            End If


            If Anzahl_Posten <> 0 Then
                zähler = 1
                Do While Not zähler > Anzahl_Posten
                    If Posten.Is_In_Vorbereitung(Strings_Rechnung_Posten(zähler - 1)) = False Then
                        ' Re-creates the link rows deleted at the start, one per posting that is
                        ' not in preparation.
                        cmd.CommandText = "insert into Rechnung_Posten(ID_Rechnung,ID_Posten) values (@ID_Rechnung,@ID_Posten)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@ID_Rechnung", If(ID_Rechnung, ""))
                        cmd.Parameters.AddWithValue("@ID_Posten", If(Strings_Rechnung_Posten(zähler - 1), ""))
                        cmd.ExecuteNonQuery()
                    End If
                    zähler = zähler + 1
                Loop
            End If

            ' If the first pass counted postings, zähler ends at Anzahl_Posten + 1; otherwise it
            ' keeps its value from the second pass, normally 0. Printing is therefore enabled
            ' whenever any posting qualified, even if all of them were in preparation.
            If zähler > 0 Then
                ToolStripButton_Beleg_drucken.Enabled = True
            Else
                ToolStripButton_Beleg_drucken.Enabled = False
            End If

            Try
                ' The same timestamp goes to the invoice row and to Last_change_at_open, so the
                ' form's record of the last change matches what it has just written.
                Dim LastchangeNow As String = Date.Now.ToString
                Last_change_at_open = LastchangeNow
                conn2.ConnectionString = DatenbankString
                cmd2.Connection = conn2
                conn2.Open()
                cmd2.CommandText = "update Rechnung set Last_Change=@Last_Change,EquusUser=@EquusUser where ID_Rechnung = @ID_Rechnung ;"
                cmd2.Parameters.Clear()
                cmd2.Parameters.AddWithValue("@Last_Change", LastchangeNow)
                cmd2.Parameters.AddWithValue("@EquusUser", If(MDI.Benutzer_ID, ""))
                cmd2.Parameters.AddWithValue("@ID_Rechnung", If(ID_Rechnung, ""))
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler: Rechnung Beleg - Funktion Alle Posten Rechnung zuweisen - Letzte Änderung eintragen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                conn2.Close()
            End Try


        Catch ex As Exception
            ' Shows the failing query text together with the message.
            MessageBox.Show(ex.Message & vbNewLine & Posten_string, "Fehler: Rechnung Beleg - Funktion Alle Posten Rechnung zuweisen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            reader.Close()
        Finally
            conn.Close()
        End Try
        ' Reloads the assigned postings after conn is closed; this happens even when the
        ' assignment failed.
        Zeige_zugewiesene_Posten()
    End Function
    ''' <summary>
    ''' Loads all client companies into ComboBox_Mandant, showing Firma and using ID_Mandant as the
    ''' value that Alle_Posten_Rechnung_zuweisen reads.
    ''' </summary>
    Public Function BindComboMandant()
        DBconnect()

        Dim BindCombo As String
        'Als Binding Quelle gleich folgenden Datensatz aufbauen
        Dim ds As New DataSet("BindingCombo")
        Dim dt As New DataTable("Bind")

        Dim dc As New DataColumn("ID_Mandant")
        dc.DataType = GetType(Integer)

        Dim dc2 As New DataColumn("Firma")
        dc2.DataType = GetType(String)

        'Spalten dem Datatable hinzufügen
        dt.Columns.Add(dc)
        dt.Columns.Add(dc2)


        'Dataset mit der Datable füllen
        ds.Tables.Add(dt)

        Dim up_reader As Boolean
        Dim Anzahl As Integer = 0

        BindCombo = "SELECT  ID_Mandant,Firma FROM Mandant"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = BindCombo
            reader = cmd.ExecuteReader
            up_reader = reader.HasRows
            If up_reader Then
                Do While reader.Read

                    dt.Rows.Add(reader.Item("ID_Mandant"), reader.Item("Firma"))

                Loop
            End If
            reader.Close()
        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler: Funktion BindCombo Mandant", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

        ' After a database error the combo is still bound, to the table filled so far.
        With ComboBox_Mandant
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "Firma"
            .ValueMember = "ID_Mandant"
        End With

    End Function


    ''' <summary>
    ''' Builds the horse filter list for the current contact from its open postings (Status '0'),
    ''' with a fixed first row whose value 0 stands for all postings.
    ''' </summary>
    Private Function BindCombo_Pferde()
        DBconnect()

        Dim BindCombo As String
        'Als Binding Quelle gleich folgenden Datensatz aufbauen
        Dim ds As New DataSet("BindingCombo")
        Dim dt As New DataTable("Bind")

        Dim dc As New DataColumn("ID_Kontakt")
        dc.DataType = GetType(Integer)

        Dim dc2 As New DataColumn("Namen")
        dc2.DataType = GetType(String)

        'Spalten dem Datatable hinzufügen
        dt.Columns.Add(dc)
        dt.Columns.Add(dc2)


        'Dataset mit der Datable füllen
        ds.Tables.Add(dt)

        Dim up_reader As Boolean
        Dim Anzahl As Integer = 0

        Dim ID_Pferd As String
        Dim Vergleichs_ID_Pferd As String
        Dim Combobox_Pferde_Text As String
        Dim Pferd As New PferdeInfo

        'Status = 0
        BindCombo = "SELECT * FROM Posten where Status='0' and ID_Kontakt = @ID_Kontakt order by ID_Pferd desc;"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = BindCombo
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", If(ID_Kontakt, ""))
            reader2 = cmd.ExecuteReader
            up_reader = reader2.HasRows
            ' This row is added before any rows are read, so the "all" entry is always index 0,
            ' which Alle_Posten_Rechnung_zuweisen treats as all postings of the contact.
            dt.Rows.Add("0", "Alle Posten wählen...")
            If up_reader Then
                GroupBox_Filter.Visible = True

                ' Because rows are sorted by ID_Pferd, duplicates can be skipped by comparing with
                ' the previous row only. For example, IDs 7, 7, 3, 0 add horses 7 and 3 and skip
                ' the repeat and ID 0.
                Do While reader2.Read

                    ID_Pferd = reader2.Item("ID_Pferd")

                    'Mehrfache Pferdwnamen nicht eintragen
                    If Not ID_Pferd = Vergleichs_ID_Pferd Then
                        If Not ID_Pferd = 0 Then
                            dt.Rows.Add(ID_Pferd, Pferd.Get_Pferd_Namen_String(ID_Pferd))
                        End If
                    End If
                    Vergleichs_ID_Pferd = ID_Pferd

                Loop

            Else
                GroupBox_Filter.Visible = False
            End If

            reader2.Close()
        Catch ex As Common.DbException
            MessageBox.Show(ex.Message, "Fehler: RechnungBeleg - Funktion BindCombo_Pferde()", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

        Combobox_Pferde_Text = ComboBox_Filter.Text
        With ComboBox_Filter
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "Namen"
            ' The value column is named ID_Kontakt but holds horse IDs (0 on the first row); its
            ' selected value is used as @ID_Pferd.
            .ValueMember = "ID_Kontakt"
            ' combobox_pferde_count counts bindings across calls: the first binding shows the
            ' default text, and later ones restore the text shown before rebinding.
            If combobox_pferde_count = 0 Then
                .Text = "Alle Posten wählen"
            Else
                .Text = Combobox_Pferde_Text
            End If
            combobox_pferde_count = combobox_pferde_count + 1
        End With

        ' Hides the filter when the list holds only the "all" row, overriding the visibility set
        ' while reading.
        If ComboBox_Filter.Items.Count < 2 Then
            GroupBox_Filter.Visible = False
        Else
            GroupBox_Filter.Visible = True
        End If

    End Function
    ''' <summary>
    ''' Shows the contact's address text and VAT ID, preselects its payment type, and stores
    ''' ID_Kontakt in the Tag of both contact buttons, whose handlers do nothing while the Tag is 0.
    ''' </summary>
    Public Function Show_Kontakt_Data()

        Dim KontaktdatenString As String
        Dim Kontakt As New KontaktInfo
        KontaktdatenString = Kontakt.Get_Kontakt_All_String(ID_Kontakt) & vbNewLine & vbNewLine & Kontakt.Get_Kontakt_USTID(ID_Kontakt)
        RichTextBox_Kontaktdaten.Text = KontaktdatenString
        ComboBox_Zahlart.SelectedIndex = Kontakt.Get_Kontakt_Zahlart(ID_Kontakt)
        Button_Refresh_Kontakt.Tag = ID_Kontakt
        Button_Kontakt.Tag = ID_Kontakt

        ' For a co-ownership, the BG button is green and enabled only when the persons' shares
        ' total exactly 100; otherwise it is red and disabled.
        If Kontakt.Is_Besitzgemeinschaft(ID_Kontakt) = True Then
            If Kontakt.Get_Personen_Anteile(ID_Kontakt) = 100 Then
                Button_BG.BackColor = Color.Green
                Button_BG.Enabled = True
            Else
                Button_BG.BackColor = Color.Red
                Button_BG.Enabled = False
            End If
            Button_BG.Visible = True
        Else
            Button_BG.Visible = False
        End If
    End Function
    ''' <summary>
    ''' Opens the contact picker modally and reads the choice from MDI's fields after it closes. It
    ''' then shows the contact and rebuilds the invoice's posting links for it, which first removes
    ''' any links made for a previous contact.
    ''' </summary>
    Private Sub Button_Auswahl_Kontakt_Click(sender As Object, e As EventArgs) Handles Button_Auswahl_Kontakt.Click

        Dim Kontakt As New Kontakte_Auswahl
        Dim KontaktInfo As New KontaktInfo
        Kontakt.Status = 1
        Kontakt.ShowDialog()
        Kontakt.Dispose()
        ID_Kontakt = MDI.Kontaktauswahl_ID_Kontakt
        Kontakt_ID = MDI.Kontaktauswahl_Kontakt_ID

        Show_Kontakt_Data()
        Alle_Posten_Rechnung_zuweisen()
        ComboBox_Zahlart.SelectedIndex = KontaktInfo.Get_Kontakt_Zahlart(ID_Kontakt)
        ' Sets delivery to index 1 and repeats the payment type and BG button setup that
        ' Show_Kontakt_Data has already done.
        ComboBox_Lieferung.SelectedIndex = 1
        If KontaktInfo.Is_Besitzgemeinschaft(ID_Kontakt) = True Then
            If KontaktInfo.Get_Personen_Anteile(ID_Kontakt) = 100 Then
                Button_BG.BackColor = Color.Green
                Button_BG.Enabled = True
            Else
                Button_BG.BackColor = Color.Red
                Button_BG.Enabled = False
            End If
            Button_BG.Visible = True
        Else
            Button_BG.Visible = False
        End If
    End Sub

    Private Sub Button_Kontakt_Click(sender As Object, e As EventArgs) Handles Button_Kontakt.Click
        ' Does nothing while no contact ID is stored in the Tag.
        If Button_Kontakt.Tag = 0 Then
            Exit Sub
        End If
        ' The contact ID is set before the window is shown and its details are loaded.
        Kontakt.id(Button_Kontakt.Tag)
        Kontakt.Show(Me.DockPanel)
        Kontakt.KontaktDetails()
    End Sub

    Private Sub Button_Refresh_Kontakt_Click(sender As Object, e As EventArgs) Handles Button_Refresh_Kontakt.Click
        ' Reloads only the displayed contact data; the posting links are not rebuilt.
        If Button_Refresh_Kontakt.Tag = 0 Then
            Exit Sub
        End If
        Show_Kontakt_Data()
    End Sub
End Class
