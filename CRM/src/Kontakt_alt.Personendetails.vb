' Shows and maintains contacts in a form: one contact row is loaded into the detail fields by
' ID_Kontakt, and the search grid lists main contacts with their linked persons indented beneath
' them. The handlers share the connection and command fields conn and cmd, the reader field and
' the ID_Kontakt field. Grid clicks store the selected row's ID in ID_Kontakt and then call
' KontaktDetails. Deleting and cancelling both end by reloading the list through LadeKontaktListe.
' Other buttons open a mail form, a homepage or an appointment window filled from the current
' fields.
Partial Public Class Kontakt_alt
    Inherits Kontakt_Basis

    ''' <summary>
    ''' Resets the buttons and tabs, reads the contact row for ID_Kontakt into the fields, and then
    ''' fills the related memo, appointment, DMS, item, riding-lesson and horse-rental views. The
    ''' mailing and Outlook checkboxes are set only at the end, from the two flag columns saved
    ''' while the reader was open.
    ''' </summary>
    Public Function LoadPersonenDetails()
        KontaktStatusFlag = False 'Diese Variable entscheidet ob der Datensatz geändert oder neu angelegt wird.
        TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0
        CheckBoxPersonen.Enabled = False
        ToolStripButton_Ändern.Enabled = True
        ToolStripButton_Speichern.Enabled = False
        ButtHinzufügenKontakt.Enabled = False

        ' conn and cmd are shared fields, so the connection string and the command's connection
        ' are set again on each call.
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Dim MailKontakt As String
        Dim OutlookKontakt As String

        Try
            conn.Open()
            cmd.CommandText = "SELECT * FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader
            ' The result of Read is not checked. If no row matches, the first column access throws
            ' and the Catch shows the message. MailKontakt and OutlookKontakt then stay Nothing,
            ' so both checkboxes end unchecked.
            reader.Read()
            TextKontaktnummer.Text = String.Empty
            TextFirma1.Enabled = False
            TextFirma2.Enabled = False
            TextNachname.Text = String.Empty
            TextVorname.Text = String.Empty
            TextStrasse.Enabled = False
            TextPLZ.Enabled = False
            TextOrt.Enabled = False
            TextHandy.Text = String.Empty
            TextEmail.Text = String.Empty
            TextHomepage.Text = String.Empty
            TextGeburtstag.Text = String.Empty
            ComboBox_Kontakt_Kategorie.Enabled = False
            TextBriefanrede.Text = String.Empty

            ' Kontakt_ID is the parent link: the search in this file lists a person under the main
            ' contact whose ID_Kontakt equals the person's Kontakt_ID.
            ID_Kontakt = reader("ID_Kontakt")
            Kontakt_ID = reader("Kontakt_ID")
            TextKontaktnummer.Text = reader("ID_Kontakt")
            ' An empty (NULL) column reads as "".
            TextNachname.Text = reader("Nachname").ToString
            TextVorname.Text = reader("Vorname").ToString
            TextTelefon.Text = reader("Telefon").ToString
            TextTelefon2.Text = reader("Telefon_2").ToString
            TextHandy.Text = reader("Handy").ToString
            TextEmail.Text = reader("Email").ToString
            TextEmail2.Text = reader("Email_2").ToString
            TextEmail3.Text = reader("Email_3").ToString
            TextHomepage.Text = reader("Homepage").ToString
            TextGeburtstag.Text = reader("Geburtstag").ToString
            RichTextKontaktBemerkung.Text = reader("Bemerkung").ToString
            TextBriefanrede.Text = reader("Briefanrede").ToString
            MailKontakt = reader("MailingFlag").ToString
            OutlookKontakt = reader("Outlook").ToString
            reader.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
            If reader IsNot Nothing Then reader.Close()
        Finally
            ' Runs on both the success path and the error path, so the connection is closed before
            ' the related loaders start.
            conn.Close()
            If reader IsNot Nothing Then reader.Close()
        End Try

        'Load Noptionstexte
        Try
            RadioButton2.Checked = True
            ' The loaders run in order. The first one that throws skips the rest and clears the
            ' memo.
            LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)
            KontakteTermine()
            KontakteDMS()
            KontaktePosten()
            KontakteReitstunden()
            KontaktePferdeverleih()
        Catch ex As Exception
            ClearMemo()
        End Try

        conn.Close()

        ' Only the exact value "J" checks a box. A NULL column reads as "", and a missing row
        ' leaves Nothing; both leave the box unchecked.
        If MailKontakt = "J" Then CheckBoxKontakt_MailingFlag.Checked = True Else CheckBoxKontakt_MailingFlag.Checked = False
        If OutlookKontakt = "J" Then CheckBox_Outlook.Checked = True Else CheckBox_Outlook.Checked = False

    End Function


    ''' <summary>
    ''' Cell 0 holds the contact ID, which is hidden in the contact list grid.
    ''' </summary>
    Private Sub DataPersonen_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataPersonen.CellDoubleClick
        ID_Kontakt = DataPersonen.CurrentRow.Cells(0).Value.ToString()
        KontaktDetails()
    End Sub

    ''' <summary>
    ''' Also handles a single CellClick, so any click on a row loads its details. If the cell value
    ''' is null, ToString throws and the Catch leaves without loading.
    ''' </summary>
    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKontaktListe.CellContentDoubleClick, DataGridKontaktListe.CellClick
        Try
            ID_Kontakt = DataGridKontaktListe.CurrentRow.Cells(0).Value.ToString()
            If ID_Kontakt = Nothing Then
                Exit Sub
            Else
                ' RadioButton1 is selected before the details load.
                RadioButton1.Checked = True
                KontaktDetails()
            End If
        Catch
            If ID_Kontakt = Nothing Then
                Exit Sub
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation first. Answering No leaves before any database access.
    ''' </summary>
    Private Sub ButLöschenKontakt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Löschen.Click

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Dim antwort As MsgBoxResult
        antwort = MsgBox("Wollen Sie den ausgewählten Datensatz wirklich löschen?", MsgBoxStyle.YesNo)
        If antwort = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
            conn.Open()
            ' Deletes only the row with this ID. Persons that point to it through Kontakt_ID are
            ' not touched by this statement.
            cmd.CommandText = "delete from Kontakt where ID_Kontakt = @ID_Kontakt"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            Dim Erfolg As Integer = cmd.ExecuteNonQuery()
            ' ExecuteNonQuery returns the number of affected rows. When it is 0, nothing was
            ' deleted and no message appears.
            If Erfolg >= 1 Then
                MsgBox("Datensatz wurde gelöscht")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LöschenKontakt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

        ' The list is reloaded whether the delete succeeded or failed.
        LadeKontaktListe(0)

    End Sub

    Private Sub ButKontaktAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktAbbrechen.Click
        LadeKontaktListe(0)
    End Sub

    ''' <summary>
    ''' Checked hides TabPage5 and clears AddKontakt. Unchecked puts the tab back at index 1 and
    ''' sets AddKontakt. In both cases RadioButton2 ends up selected.
    ''' </summary>
    Private Sub CheckBoxPersonen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPersonen.CheckedChanged
        If CheckBoxPersonen.Checked Then
            TabControl1.TabPages.Remove(TabPage5)
            AddKontakt = False
            RadioButton2.Checked = True
            RadioButton2.Visible = False
            RadioButton1.Visible = False
        Else
            TabControl1.TabPages.Insert(1, TabPage5)
            AddKontakt = True
            RadioButton2.Checked = True
            RadioButton2.Visible = True
            RadioButton1.Visible = True
        End If
    End Sub

    Private Sub DataGridKontaktTermine_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKontaktTermine.CellDoubleClick
        Dim ID_Termin As Integer
        Try
            ' The cell text is converted implicitly to Integer. Nothing for an Integer is 0, so
            ' the check rejects an ID of 0. If the value is null or not numeric, the conversion
            ' throws, ID_Termin keeps 0, and the Catch exits.
            ID_Termin = DataGridKontaktTermine.CurrentRow.Cells(0).Value.ToString()
            If ID_Termin = Nothing Then
                Exit Sub
            End If
        Catch
            If ID_Termin = Nothing Then
                Exit Sub
            End If
        End Try

        Dim nuevo As New Termine

        ' Column 3 of the appointment row becomes the window title.
        nuevo.Text = DataGridKontaktTermine.CurrentRow.Cells(3).Value
        nuevo.Dock = DockStyle.None
        nuevo.BringToFront()
        nuevo.Show()

        ' The appointment details are loaded after the window is shown.
        nuevo.LadeTermindetails(ID_Termin)

        DataGridKontaktTermine.ClearSelection()

    End Sub

    ''' <summary>
    ''' The mail form opens addressed to the first email field. Its body starts with the letter
    ''' greeting followed by two line breaks. The second and third email buttons below repeat this
    ''' for the other two email fields.
    ''' </summary>
    Private Sub ButKontaktEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktEmail.Click
        Dim nuevo As New Email_schreiben

        nuevo.BringToFront()
        nuevo.TextBox_An.Text = TextEmail.Text

        nuevo.Show()
        nuevo.RichTextBox_Mailtext.Focus()
        nuevo.RichTextBox_Mailtext.Text = TextBriefanrede.Text & vbNewLine & vbNewLine
    End Sub
    Private Sub ButKontaktEmail2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktEmail2.Click
        Dim nuevo As New Email_schreiben

        nuevo.BringToFront()
        nuevo.TextBox_An.Text = TextEmail2.Text

        nuevo.Show()
        nuevo.RichTextBox_Mailtext.Focus()
        nuevo.RichTextBox_Mailtext.Text = TextBriefanrede.Text & vbNewLine & vbNewLine
    End Sub
    Private Sub ButKontaktEmail3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktEmail3.Click
        Dim nuevo As New Email_schreiben

        nuevo.BringToFront()
        nuevo.TextBox_An.Text = TextEmail3.Text

        nuevo.Show()
        nuevo.RichTextBox_Mailtext.Focus()
        nuevo.RichTextBox_Mailtext.Text = TextBriefanrede.Text & vbNewLine & vbNewLine
    End Sub

    Private Sub ButKontaktHomepage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktHomepage.Click

        Try
            ' Hands the text to the shell, so a URL or a file path opens in its default program.
            ' Any failure, including empty text, ends in the message box.
            Process.Start(TextHomepage.Text)
        Catch ex As Exception
            MsgBox("Beim Aufruf der URL/des Dokuments ist ein Fehler aufgetreten!", MsgBoxStyle.Exclamation)
        End Try

    End Sub

End Class

Partial Public Class Kontakt_Basis

    ''' <summary>
    ''' Runs on every keystroke in TextSuche as well as on the button, and rebuilds the whole grid
    ''' each time.
    ''' </summary>
    Private Sub ButKontaktSuche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButKontaktSuche.Click, TextSuche.TextChanged

        'erstelle Datagridlayout
        With DataGridKontaktListe
            .Rows.Clear()
            ' Setting ColumnCount to 2 drops the image column added by the previous call, so each
            ' rebuild ends with exactly three columns.
            DataGridKontaktListe.ColumnCount = 2  'Anzahl Spaltenköpfe
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Namen"
            .Columns(0).Visible = False
            .Columns(1).Width = 245
            .Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = 0
        End With

        'ImageColumn
        Dim ImageColumn As New DataGridViewImageColumn()
        DataGridKontaktListe.Columns.Insert(2, ImageColumn)
        DataGridKontaktListe.Columns(2).Width = 30
        ' With the ID column hidden, DisplayIndex 1 shows the icon to the left of the name.
        DataGridKontaktListe.Columns(2).DisplayIndex = 1

        Dim image1, image2, image3 As System.Drawing.Image
        image1 = My.Resources.EquusUser
        image2 = My.Resources.user_green
        image3 = My.Resources.blank

        ' zaehlvariablen
        Dim Zaehler As Integer = 0
        ' Zaehler is the index the next added row will get.
        Dim Namen As Integer = 1

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Lists only Status '1' main contacts that match name, phone, mobile or either company
            ' field. The pattern %text% matches anywhere: "mei" finds "Meier".
            cmd.CommandText = "select ID_Kontakt,Namen from Kontakt where ((Namen like @Suche or Telefon like @Suche or Handy like @Suche or Firma1 like @Suche or Firma2 like @Suche) and Status ='1') order by Namen;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Suche", "%" & TextSuche.Text & "%")
            reader = cmd.ExecuteReader
            Dim rows As Boolean = reader.HasRows
            With DataGridKontaktListe.Rows
                If rows Then
                    Do While reader.Read
                        .Add(reader("ID_Kontakt"), reader("Namen"))
                        DataGridKontaktListe.Rows(Zaehler).DefaultCellStyle.BackColor = Color.FromArgb(240, 240, 240)
                        DataGridKontaktListe.Rows(Zaehler).Cells(2).Value = image1
                        Zaehler = Zaehler + 1
                        Namen = Namen + 1
                        ' For each main contact, fetches the Status '0' persons linked to it,
                        ' sorted by first name. This uses conn2 because conn still holds the open
                        ' outer reader.
                        cmd2.CommandText = "SELECT * FROM Kontakt WHERE Kontakt_ID = @Kontakt_ID and Status ='0' order by Vorname;"
                        cmd2.Parameters.Clear()
                        cmd2.Parameters.AddWithValue("@Kontakt_ID", reader("ID_Kontakt"))
                        conn2.ConnectionString = DatenbankString
                        cmd2.Connection = conn2
                        conn2.Open()
                        reader2 = cmd2.ExecuteReader
                        Dim rows2 As Boolean = reader2.HasRows
                        If rows2 Then
                            ' Steps back one row so the parent takes the lighter child colour when
                            ' it has persons. Example: a parent at index 0 with two persons fills
                            ' rows 0, 1 and 2, and Zaehler ends at 3.
                            Zaehler = Zaehler - 1
                            DataGridKontaktListe.Rows(Zaehler).DefaultCellStyle.BackColor = Color.FromArgb(250, 250, 250)
                            Zaehler = Zaehler + 1
                            With DataGridKontaktListe.Rows
                                Do While reader2.Read
                                    ' The five leading spaces and the green user icon mark a
                                    ' person under its parent.
                                    .Add(reader2("ID_Kontakt"), "     " & reader2("Namen"))
                                    DataGridKontaktListe.Rows(Zaehler).DefaultCellStyle.BackColor = Color.FromArgb(250, 250, 250)
                                    DataGridKontaktListe.Rows(Zaehler).Cells(2).Value = image2
                                    Zaehler = Zaehler + 1
                                    Namen = Namen + 1
                                Loop
                                reader2.Close()
                            End With
                        End If
                        ' The reader and conn2 are closed after each parent, so the next iteration
                        ' can open conn2 again.
                        reader2.Close()
                        conn2.Close()
                    Loop
                End If
                reader.Close()
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Both connections are closed here even when a query fails partway.
            conn.Close()
            conn2.Close()
        End Try
        'Zeile/Zellen deselektieren
        Namen = Namen - 1
        ' The rebuilt grid starts with no row highlighted.
        DataGridKontaktListe.ClearSelection()

    End Sub
End Class
