Partial Public Class Posten_neu
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

#Region "Datei Menü"



    Private Sub ToolStripButton_Ändern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Ändern.Click
        Dim Temp_Postentyp As Integer
        Dim Temp_Rechnung As String

        ' Index 0 is the placeholder row that Binde puts first, so it counts as no rate chosen.
        If ComboBox_MwSt.SelectedIndex = 0 Then
            MsgBox("Sie müssen einen MwSt-Satz auswählen.")
            Exit Sub
        End If
        If ComboBox_Zahlart.SelectedIndex = 0 Then
            MsgBox("Sie müssen eine Zahlart auswählen.")
            Exit Sub
        End If

        ' Comparing with Nothing also matches an empty text. The text is then set to a single
        ' space, which a later click no longer treats as empty.
        If ComboBox_ME.Text = Nothing Then
            ComboBox_ME.Text = " "
            MsgBox("Sie müssen eine Mengeneinheit angeben.")
            Exit Sub
        End If

        ' Type 4 selects the Posten_Auto update below and type 3 the Posten update.
        If CheckBox_Auto_Posten.Checked Then
            Temp_Postentyp = 4
        Else
            Temp_Postentyp = 3
        End If

        ' A checked box stores N in Berechnen, and J otherwise; LadePostenDetails reads N back as
        ' checked.
        If CheckBox_Berechnung.Checked Then
            Temp_Rechnung = "N"
        Else
            Temp_Rechnung = "J"
        End If

        ' Set_Rabat computes every amount into the form's shared fields, which the update text
        ' reads. On unreadable input it has already shown its message and returns False, so
        ' nothing is written.
        If Not Set_Rabat() Then Exit Sub


        ' The shared connection from DBconnect gets its connection string again before each use.
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            ' Bruttobetrag is converted to a number and formatted again with two decimals, for
            ' example 11.9 becomes 11.90, before it goes into the statement.
            Dim myTempBrutto As Double = Bruttobetrag
            Bruttobetrag = myTempBrutto.ToString("#0.#0")

            conn.Open()
            ' The two statements write different columns: only Posten gets Berechnen, while only
            ' Posten_Auto gets Buchungsart, the end date, Faellig, Tag and Monat. Posten is
            ' matched by ID_Posten and Posten_Auto by ID_PA.
            Select Case Temp_Postentyp
                Case 3
                    ' Free-text values have single quotes doubled before they are embedded, and
                    ' the rate loses its " %" suffix; selected values, numbers and the computed
                    ' amounts are embedded as they are.
                    cmd.CommandText = "update Posten set ID_Pferd = '" & ComboBox_Pferd.SelectedValue & "'," _
                                            & "ID_Artikel = '" & Button_Artikel_wählen.Tag & "'," _
                                            & "Rabattsatz = '" & TextBox_Rabatt.Text.Replace("'", "''") & "'," _
                                            & "Bruttoeinzel = '" & Brutto_Einzel & "'," _
                                            & "Nettobetrag = '" & Nettobetrag & "'," _
                                            & "Nettoeinzel = '" & Netto_Einzel & "'," _
                                            & "RBBrutto_gesamt = '" & RBBrutto_gesamt & "'," _
                                            & "RBNetto_gesamt = '" & RBNetto_gesamt & "'," _
                                            & "Rabatt_Flag = '" & Rabatt_Flag & "'," _
                                            & "Kostenstelle = '" & TextBox_Kostenstelle.Text.Replace("'", "''") & "'," _
                                            & "Datum = '" & DateTimePicker_Buchung.Value.ToShortDateString & "'," _
                                            & "UNIXDatum = '" & GetTimestamp(DateTimePicker_Buchung.Value.ToShortDateString) & "'," _
                                            & "Postentext = '" & RichTextBox_Postentext.Text.Replace("'", "''") & "'," _
                                            & "Menge = '" & NumericUpDown_Menge.Value & "'," _
                                            & "ME = '" & ComboBox_ME.Text.Replace("'", "''") & "'," _
                                            & "SKNR = '" & TextBox_SK.Text.Replace("'", "''") & "'," _
                                            & "Bruttobetrag = '" & Bruttobetrag & "'," _
                                            & "MWST = '" & ComboBox_MwSt.Text.Replace(" %", "").Replace("'", "''") & "'," _
                                            & "ID_Kontakt = '" & ComboBox_Kontakt.SelectedValue & "'," _
                                            & "Zahlart = '" & ComboBox_Zahlart.SelectedValue & "'," _
                                            & "ID_Mandant = '" & ComboBox_Mandant.SelectedValue & "'," _
                                            & "Berechnen = '" & Temp_Rechnung & "'," _
                                            & "EquusUser = '" & MDI.Benutzer_ID & "'," _
                                            & "Last_Change = '" & DateTime.Now.ToString & "'" _
                                            & "WHERE ID_Posten = '" & ID_Posten & "' ;"
                Case 4
                    cmd.CommandText = "update Posten_Auto set ID_Pferd = '" & ComboBox_Pferd.SelectedValue & "'," _
                                            & "ID_Artikel = '" & Button_Artikel_wählen.Tag & "'," _
                                            & "Rabattsatz = '" & TextBox_Rabatt.Text.Replace("'", "''") & "'," _
                                            & "Bruttoeinzel = '" & Brutto_Einzel & "'," _
                                            & "Nettobetrag = '" & Nettobetrag & "'," _
                                            & "Nettoeinzel = '" & Netto_Einzel & "'," _
                                            & "RBBrutto_gesamt = '" & RBBrutto_gesamt & "'," _
                                            & "RBNetto_gesamt = '" & RBNetto_gesamt & "'," _
                                            & "Rabatt_Flag = '" & Rabatt_Flag & "'," _
                                            & "Kostenstelle = '" & TextBox_Kostenstelle.Text.Replace("'", "''") & "'," _
                                            & "Postentext = '" & RichTextBox_Postentext.Text.Replace("'", "''") & "'," _
                                            & "Menge = '" & NumericUpDown_Menge.Value & "'," _
                                            & "ME = '" & ComboBox_ME.Text.Replace("'", "''") & "'," _
                                            & "SKNR = '" & TextBox_SK.Text.Replace("'", "''") & "'," _
                                            & "Bruttobetrag = '" & Bruttobetrag & "'," _
                                            & "MWST = '" & ComboBox_MwSt.Text.Replace(" %", "").Replace("'", "''") & "'," _
                                            & "Datum = '" & DateTimePicker_Buchung.Value.ToShortDateString & "'," _
                                            & "UNIXDatum = '" & GetTimestamp(DateTimePicker_Buchung.Value.ToShortDateString) & "'," _
                                            & "Buchungsart = '" & ComboBox_Buchungsart.SelectedIndex & "'," _
                                            & "EndetDatum = '" & DateTimePicker_Auto_Ende.Value.ToShortDateString & "'," _
                                            & "EndetUNIXDatum = '" & GetTimestamp(DateTimePicker_Auto_Ende.Value.ToShortDateString) & "'," _
                                            & "ID_Kontakt = '" & ComboBox_Kontakt.SelectedValue & "'," _
                                            & "Faellig = '" & ComboBox_Fälligkeit.SelectedIndex & "'," _
                                            & "Tag = '" & NumericUpDown_Tag.Value & "'," _
                                            & "Monat = '" & NumericUpDown_Monat.Value & "'," _
                                            & "Zahlart = '" & ComboBox_Zahlart.SelectedValue & "'," _
                                            & "ID_Mandant = '" & ComboBox_Mandant.SelectedValue & "'," _
                                            & "EquusUser = '" & MDI.Benutzer_ID & "'," _
                                            & "Last_Change = '" & DateTime.Now.ToString & "'" _
                                            & "WHERE ID_PA = '" & ID_PA & "' ;"
            End Select

            ' An exception here skips the stock update and lands in the outer handler, which shows
            ' the message and leaves the form open.
            cmd.ExecuteNonQuery()

            Try

                ' The stock text is converted to a number for this comparison; text that is not
                ' numeric throws, after the item update above has already run.
                If TextBox_verfuegbarer_Lagerbestand.Text >= System.Convert.ToDouble(NumericUpDown_Menge.Value) Then
                    ' Status 1 is set only when the available stock covers the new quantity;
                    ' otherwise the quantity changes and the existing status stays.
                    cmd.CommandText = "Update Artikel_Buchung set Buchungsmenge = '" & NumericUpDown_Menge.Value & "',Buchungsstatus ='1',Last_Change = '" & DateTime.Now.ToString & "', EquusUser ='" & MDI.Benutzer_ID & "' where ID_Posten = '" & ID_Posten & "' ;"
                Else
                    cmd.CommandText = "Update Artikel_Buchung set Buchungsmenge = '" & NumericUpDown_Menge.Value & "',Last_Change = '" & DateTime.Now.ToString & "', EquusUser ='" & MDI.Benutzer_ID & "' where ID_Posten = '" & ID_Posten & "' ;"
                End If

                ' When no Artikel_Buchung row has this ID_Posten, nothing is updated and the
                ' button stays enabled, but the form still closes below.
                Dim intUpdate As Integer = cmd.ExecuteNonQuery()
                If intUpdate > 0 Then
                    ToolStripButton_Ändern.Enabled = False
                End If

            Catch ex As Exception
                ' Rethrows to the outer handler, so stock errors are reported the same way as
                ' errors in the main update.
                Throw
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' Runs on success and after the Exit Sub in the handler, so the shared connection is
            ' closed either way; the form closes only on success.
            conn.Close()
        End Try
        Me.Close()
    End Sub




#End Region

    ''' <summary>
    ''' Resets the article ID, opens the article list as a modal dialog with its take-over button
    ''' visible, then refills the fields from the chosen article.
    ''' </summary>
    Private Sub Button_Artikel_wählen_Click(sender As Object, e As System.EventArgs) Handles Button_Artikel_wählen.Click
        Button_Artikel_wählen.Tag = 0
        Dim myArtikel_Liste As New Artikel_Liste
        myArtikel_Liste.DBconnect()
        myArtikel_Liste.ToolStripButton_Übernehmen.Visible = True 'Übernamemöglichkeit anzeigen
        myArtikel_Liste.ToolStripSeparator3.Visible = True 'Übernamemöglichkeit anzeigen
        myArtikel_Liste.ShowDialog()
        ZeigeArtikeldaten()
    End Sub

    ''' <summary>
    ''' Reads the chosen article ID from MDI.temp_Texteingabe into the button's Tag and fills text,
    ''' price, rate, unit and Mandant from ArtikelInfo. Available stock is queried only for articles
    ''' with stock control and otherwise stays 0. Both branches fill the same fields; they differ
    ''' only in the warning, which appears only for stock-controlled articles without stock.
    ''' </summary>
    Public Function ZeigeArtikeldaten()
        Dim myArtikelinfo As New ArtikelInfo
        Dim temp_Artikel_Bestandskontrolle As Boolean
        Dim temp_Lagerbestand_verfügbar As Integer

        Button_Artikel_wählen.Tag = MDI.temp_Texteingabe

        temp_Artikel_Bestandskontrolle = myArtikelinfo.Get_Artikel_Bestandskontrolle(Button_Artikel_wählen.Tag)


        If temp_Artikel_Bestandskontrolle = True Then
            temp_Lagerbestand_verfügbar = myArtikelinfo.Get_Lagerbestand_verfügbar(Button_Artikel_wählen.Tag)
        End If

        ' An ID of 0 leaves all fields as they are, but the stock box is still set to 0 below.
        If Button_Artikel_wählen.Tag > 0 Then
            If temp_Lagerbestand_verfügbar >= 1 Then
                ComboBox_Mandant.SelectedValue = myArtikelinfo.Get_Mandant_Int(MDI.temp_Texteingabe)
                RichTextBox_Postentext.Text = myArtikelinfo.Get_Artikelbeschreibung(MDI.temp_Texteingabe)
                TextBox_VK_brutto.Text = myArtikelinfo.Get_VK_Brutto(MDI.temp_Texteingabe)
                ' Selecting index 1 first moves the box off the placeholder at index 0, which the
                ' save checks reject; the article's rate is then written as the text and the box
                ' is locked.
                ComboBox_MwSt.SelectedIndex = 1
                ComboBox_MwSt.Text = myArtikelinfo.Get_Artikel_MwstSatz(MDI.temp_Texteingabe)
                ComboBox_ME.Text = myArtikelinfo.Get_Artikel_ME(MDI.temp_Texteingabe)
                ComboBox_MwSt.Enabled = False
            Else
                If temp_Artikel_Bestandskontrolle = True Then
                    ' Only a warning: the fields are still filled, and
                    ' ToolStripButton_Buchen_Click books the article with status 0 when stock is
                    ' short.
                    MessageBox.Show(" Für den ausgewählten Artikel ist der Lagerbestand = 0.", "EquusCRM Lagerbestand " & vbLf & " - Der Artikel wird vorreserviert!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                ComboBox_Mandant.SelectedValue = myArtikelinfo.Get_Mandant_Int(MDI.temp_Texteingabe)
                RichTextBox_Postentext.Text = myArtikelinfo.Get_Artikelbeschreibung(MDI.temp_Texteingabe)
                TextBox_VK_brutto.Text = myArtikelinfo.Get_VK_Brutto(MDI.temp_Texteingabe)
                ComboBox_MwSt.SelectedIndex = 1
                ComboBox_MwSt.Text = myArtikelinfo.Get_Artikel_MwstSatz(MDI.temp_Texteingabe)
                ComboBox_ME.Text = myArtikelinfo.Get_Artikel_ME(MDI.temp_Texteingabe)
                ComboBox_MwSt.Enabled = False
            End If
        End If
        ' The change handler compares this value with the quantity to decide the booking status.
        TextBox_verfuegbarer_Lagerbestand.Text = temp_Lagerbestand_verfügbar
    End Function

#Region "Kassenbuchung"
    ''' <summary>
    ''' Sets the form up as a paid cash receipt before it is shown. Status 1 makes the booking store
    ''' a payment date, Kassenbuchung drops the contact requirement and keeps a contact change from
    ''' resetting the payment type, and Quittung adds a receipt row and the print prompt. Binding
    ''' Zahlart here keeps the Load handler from binding it again, so the fixed index 2 survives; it
    ''' needs at least two rows after the placeholder.
    ''' </summary>
    Public Function EinnahmeKasse()
        Me.Text = "Einnahme Kasse buchen"
        Me.Height = 350
        Postenstatus = 1
        Postentyp = 3
        Kassenbuchung = True
        Quittung = True
        GroupBox_Auto_Posten.Visible = False
        CheckBox_Auto_Posten.Visible = False
        ComboBox_Buchungsart.SelectedIndex = 0
        ComboBox_Buchungsart.Enabled = False
        BindComboZahlart()
        ComboBox_Zahlart.SelectedIndex = 2
        ComboBox_Zahlart.Enabled = False
    End Function

    ''' <summary>
    ''' Same setup as EinnahmeKasse, but with Buchungsart 1 and without setting Quittung.
    ''' </summary>
    Public Function AusgabeKasse()
        Me.Text = "Ausgabe Kasse buchen"
        Me.Height = 350
        Postenstatus = 1
        Postentyp = 3
        Kassenbuchung = True
        GroupBox_Auto_Posten.Visible = False
        CheckBox_Auto_Posten.Visible = False
        ComboBox_Buchungsart.SelectedIndex = 1
        ComboBox_Buchungsart.Enabled = False
        BindComboZahlart()
        ComboBox_Zahlart.SelectedIndex = 2
        ComboBox_Zahlart.Enabled = False
    End Function

    ''' <summary>
    ''' An unpaid expense: status 0 stores no payment date, and the payment type starts on the
    ''' placeholder and stays editable, so the save check forces a choice.
    ''' </summary>
    Public Function AusgabeStandard()
        Me.Text = "Ausgabe buchen"
        Me.Height = 350
        Postenstatus = 0
        Postentyp = 3
        Kassenbuchung = True
        GroupBox_Auto_Posten.Visible = False
        CheckBox_Auto_Posten.Visible = False
        ComboBox_Buchungsart.SelectedIndex = 1
        ComboBox_Buchungsart.Enabled = False
        BindComboZahlart()
        ComboBox_Zahlart.SelectedIndex = 0
    End Function

#End Region

    ''' <summary>
    ''' A checked box hides the end date and moves it 40 years ahead; clearing it shows the picker
    ''' again with tomorrow's date.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Widerruf.CheckedChanged
        If CheckBox_Widerruf.Checked = True Then
            DateTimePicker_Auto_Ende.Visible = False
            DateTimePicker_Auto_Ende.Value = DateTime.Today.Date.AddYears(40)
        Else
            DateTimePicker_Auto_Ende.Visible = True
            DateTimePicker_Auto_Ende.Text = ((Date.Today.Date.AddDays(+1)))
            DateTimePicker_Auto_Ende.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Selecting a horse selects its owner in the contact list, which in turn runs the contact
    ''' handler below.
    ''' </summary>
    Private Sub ComboBox_Pferd_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_Pferd.SelectedIndexChanged
        Dim myPferdeInfo As New PferdeInfo
        ComboBox_Kontakt.SelectedValue = myPferdeInfo.Get_Pferd_Besitzer_ID(ComboBox_Pferd.SelectedValue)
    End Sub

    ''' <summary>
    ''' Cash bookings keep their fixed payment type. For other bookings the contact's stored payment
    ''' type is selected; if the lookup fails, the current selection stays.
    ''' </summary>
    Private Sub ComboBox_Kontakt_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_Kontakt.SelectedIndexChanged
        If Me.Kassenbuchung Then
        Else
            Dim myKontaktInfo As New KontaktInfo
            Try
                ComboBox_Zahlart.SelectedValue = myKontaktInfo.Get_Kontakt_Zahlart(ComboBox_Kontakt.SelectedValue)
            Catch ex As Exception

            End Try

        End If
    End Sub

End Class
