' Fills the contact form with one contact record and its related data, and puts the form into view
' mode. LoadKontaktDetails reads the Kontakt row for ID_Kontakt through the shared conn, cmd and
' reader, and copies its columns into the text boxes, combo boxes and check boxes. It then looks
' up the category text in Kontakt_Kat. Finally it calls the loaders for memos, appointments,
' documents, items, riding lessons, horse rental, horses and the person list, all keyed by the
' ID_Kontakt and Kontakt_ID it just read.
Partial Public Class Kontakt
    Inherits Kontakt_Basis

#Region "Variabliendeklaration"




#End Region

#Region "Laden"

    ''' <summary>
    ''' Declared without a return type and never assigns one, so it returns Nothing. It works only
    ''' through side effects on the controls and on the shared fields ID_Kontakt, Kontakt_ID and
    ''' Status.
    ''' </summary>
    Function LoadKontaktDetails()

        KontaktStatusFlag = True

        Dim Mitglied_RV As String
        Dim Ermäßigt As String
        Dim Mailing As String
        Dim SK As String
        Dim Outlook As String
        Dim Lieferant As String
        Dim SB3 As String
        Dim SB4 As String
        Dim SB5 As String
        Dim i As Integer = 0

        ' View mode: Save is disabled while Change, Delete and Add stay enabled, and both tab
        ' controls return to their first page.
        CheckBoxPersonen.Enabled = True
        TabControl1.SelectedIndex = 0
        TabControl2.SelectedIndex = 0
        ToolStripButton_Ändern.Enabled = True
        ToolStripButton_Speichern.Enabled = False
        ToolStripButton_Löschen.Enabled = True
        ButtHinzufügenKontakt.Enabled = True

        TextFirma1.Enabled = True
        TextFirma2.Enabled = True
        TextNachname.Enabled = True
        TextVorname.Enabled = True
        TextStrasse.Enabled = True
        TextPLZ.Enabled = True
        TextOrt.Enabled = True
        ComboBox_Kontakt_Kategorie.Enabled = True



        ' DBconnect is called before the connection string is set. conn, cmd and reader are shared
        ' members that other loaders on this form reuse.
        DBconnect()

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.CommandText = "SELECT * FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader
            ' If no row matches, Kontakt_ID is set to ID_Kontakt, and the column reads below then
            ' raise an error that the outer Catch reports.
            If Not reader.Read() Then Kontakt_ID = ID_Kontakt

            ' Fields are cleared first, so an optional column that fails to read below leaves its
            ' box blank rather than showing the previous contact. ComboBox_Abrechnung and
            ' ComboBox_Zahlart are not cleared here.
            TextKontaktnummer.Text = String.Empty
            TextFirma1.Text = String.Empty
            TextFirma2.Text = String.Empty
            TextNachname.Text = String.Empty
            TextVorname.Text = String.Empty
            TextStrasse.Text = String.Empty
            TextPLZ.Text = String.Empty
            TextOrt.Text = String.Empty
            TextTelefon.Text = String.Empty
            TextTelefon2.Text = String.Empty
            TextHandy.Text = String.Empty
            TextEmail.Text = String.Empty
            TextEmail2.Text = String.Empty
            TextEmail3.Text = String.Empty
            TextHomepage.Text = String.Empty
            TextGeburtstag.Text = String.Empty
            TextBriefanrede.Text = String.Empty
            TextBox_Anteil.Text = String.Empty
            TextBox_UstID.Text = String.Empty
            ComboBox_Sprachcode.Text = String.Empty
            TextBox_Rabatt.Text = String.Empty


            ' These columns are converted without ToString, so they must not be NULL. A NULL value
            ' jumps to the outer Catch and skips every later assignment in this block.
            Ermäßigt = reader.Item("Ermaessigt")
            Mitglied_RV = reader.Item("RV_Mitglied")
            Status = reader.Item("Status")
            Mailing = reader.Item("MailingFlag")
            TextBriefanrede.Text = reader.Item("Briefanrede")


            i = reader.Item("Kategorie")
            SK = (reader.Item("SK"))
            ' ID_Kontakt is refreshed from the row. Kontakt_ID is a separate column, and it is the
            ' key used later for memos and the person list.
            ID_Kontakt = (reader.Item("ID_Kontakt"))
            Kontakt_ID = (reader.Item("Kontakt_ID"))

            TextKontaktnummer.Text = reader.Item("ID_Kontakt")
            ' An empty (NULL) column reads as "".
            TextFirma1.Text = reader.Item("Firma1").ToString
            TextFirma2.Text = reader.Item("Firma2").ToString
            TextNachname.Text = reader.Item("Nachname").ToString
            TextVorname.Text = reader.Item("Vorname").ToString

            TextStrasse.Text = reader.Item("Strasse").ToString
            TextPLZ.Text = reader.Item("PLZ").ToString
            TextOrt.Text = reader.Item("Ort").ToString
            TextTelefon.Text = reader.Item("Telefon").ToString
            TextTelefon2.Text = reader.Item("Telefon_2").ToString
            TextHandy.Text = reader.Item("Handy").ToString
            TextEmail.Text = reader.Item("Email").ToString
            TextEmail2.Text = reader.Item("Email_2").ToString
            TextEmail3.Text = reader.Item("Email_3").ToString
            TextHomepage.Text = reader.Item("Homepage").ToString
            TextGeburtstag.Text = reader.Item("Geburtstag").ToString

            RichTextKontaktBemerkung.Text = reader.Item("Bemerkung").ToString
            Outlook = reader.Item("Outlook")
            Lieferant = reader.Item("Lieferant")
            SB3 = reader.Item("SB3")
            SB4 = reader.Item("SB4")
            SB5 = reader.Item("SB5")

            ' Failures reading SB8 and SB9 are ignored. Each field then keeps the empty value set
            ' above.
            Try
                TextBox_Anteil.Text = (reader.Item("SB8"))

            Catch ex As Exception

            End Try
            Try
                TextBox_UstID.Text = (reader.Item("SB9"))

            Catch ex As Exception

            End Try

            ' SB1 and SB2 are used as list indexes. If SB1 fails, SB2 is skipped too because both
            ' share this Try.
            Try
                ComboBox_Abrechnung.SelectedIndex = reader.Item("SB1")
                ComboBox_Zahlart.SelectedIndex = reader.Item("SB2")
            Catch ex As Exception

            End Try

            Try
                ComboBox_Sprachcode.Text = reader.Item("SB6")
                TextBox_Rabatt.Text = (reader.Item("SB7"))
            Catch ex As Exception

            End Try

            reader.Close()

            cmd.Parameters.Clear()
            ' The command object is reused, so its parameters from the first query are cleared.
            ' The category number i comes from the Kategorie column.
            cmd.CommandText = "SELECT Wert FROM Kontakt_Kat where ID = '" & i & "';"

            reader = cmd.ExecuteReader

            Dim rowsExist As Boolean

            rowsExist = reader.HasRows


            While reader.Read() = True
                If rowsExist = True Then
                    ' The looked-up Wert is shown only for a positive category. For example,
                    ' Kategorie 3 shows the Wert of Kontakt_Kat row 3. A matching row for a
                    ' category of 0 or below empties the combo box instead.
                    If i > 0 Then

                        Dim Kategorie As String

                        Kategorie = (reader.Item("Wert"))

                        ComboBox_Kontakt_Kategorie.Text = Kategorie

                    Else

                        ComboBox_Kontakt_Kategorie.Text = ""

                    End If

                End If


            End While

            ' Category -2 is shown as "Archiv" and is applied after the lookup, so it overrides
            ' any Wert found.
            If i = -2 Then
                ComboBox_Kontakt_Kategorie.Text = "Archiv"

            End If
            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler LoadKontaktDetails 1", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            If reader IsNot Nothing Then reader.Close()
        Finally
            If reader IsNot Nothing Then reader.Close()
            conn.Close()
        End Try


        ' The related loaders run in a fixed order. If one throws, the memo view is cleared and
        ' the loaders after it are skipped.
        Try
            RadioButton1.Checked = True
            LoadMemo(ID_Kontakt, Kontakt_ID, Memoauswahl)
            KontakteTermine()
            KontakteDMS()
            KontaktePosten()
            KontakteReitstunden()
            KontaktePferdeverleih()
            LadeKontakt_Pferde(ID_Kontakt)

        Catch ex As Exception
            ClearMemo()

            MessageBox.Show(ex.Message, "Fehler LoadKontaktDetails 2", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()
        Finally
            conn.Close()
        End Try

        conn.Close()


        ' Each flag column is checked only for exactly "J". Any other value leaves the box
        ' unchecked, including Nothing when the first block failed before reading.
        If Mitglied_RV = "J" Then
            CheckBox_Mitglied_RV.Checked = True
        Else
            CheckBox_Mitglied_RV.Checked = False

        End If

        If Ermäßigt = "J" Then
            CheckBox_Ermäßigter_Preis.Checked = True
        Else
            CheckBox_Ermäßigter_Preis.Checked = False

        End If

        If SK = "J" Then
            CheckBoxPersonen.Checked = True
        Else
            CheckBoxPersonen.Checked = False
        End If

        If Mailing = "J" Then
            CheckBoxKontakt_MailingFlag.Checked = True
        Else
            CheckBoxKontakt_MailingFlag.Checked = False

        End If

        If Lieferant = "J" Then
            CheckBox_Lieferant.Checked = True
        Else
            CheckBox_Lieferant.Checked = False
        End If

        If Outlook = "J" Then
            CheckBox_B2B.Checked = True
        Else
            CheckBox_B2B.Checked = False
        End If
        If SB3 = "J" Then
            CheckBox_Einsteller.Checked = True
        Else
            CheckBox_Einsteller.Checked = False
        End If
        If SB4 = "J" Then
            CheckBox_Reitschüler.Checked = True
        Else
            CheckBox_Reitschüler.Checked = False
        End If

        ' SB5 also controls whether TextBox_Anteil, filled from SB8, is visible.
        If SB5 = "J" Then
            CheckBoxBG.Checked = True
            TextBox_Anteil.Visible = True

        Else
            CheckBoxBG.Checked = False
            TextBox_Anteil.Visible = False

        End If

        ' The person list is keyed by Kontakt_ID, not ID_Kontakt.
        LadePersonenListe(Kontakt_ID)

        Dim ri As New RechnungInfo
        ' The booking lookup is called with ID_Kontakt. Its Boolean result leads to an empty
        ' branch, so nothing here depends on it.
        If ri.Get_Kontakt_Buchung(ID_Kontakt) Then

        End If

        GC.Collect()

    End Function
#End Region




End Class
