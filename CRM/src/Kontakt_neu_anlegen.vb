''' <summary>
''' Legt einen neuen Kontakt (Status 1, Kontakt_ID = eigene ID) an oder nach NeuePerson eine Person des Kontakts
''' ID_Kontakt (Status 0). Alle Spalten, die die Kontaktkarte liest, bekommen einen Wert.
''' </summary>
Public Class Kontakt_neu_anlegen

    ''' <summary>
    ''' Read only when Person is True; it becomes the new row's Kontakt_ID, which ties the person to
    ''' that contact.
    ''' </summary>
    Public ID_Kontakt As String
    ''' <summary>
    ''' Stays False unless NeuePerson runs before saving; it chooses the values written to Status,
    ''' SB6 and Kontakt_ID.
    ''' </summary>
    Dim Person As Boolean

    Dim conn, cmd As Object
    Dim DatenbankString As String

    ''' <summary>
    ''' Runs at the start of each save, so conn, cmd and DatenbankString are set before the Try
    ''' block uses them.
    ''' </summary>
    Public Function DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        DatenbankString = dbi.Datenbankstring()
    End Function

    Public Sub NeuePerson()
        Person = True
        Text = "Neue Person anlegen"
        ' Only input is blocked; Firma1 and Firma2 are still written with whatever text the boxes
        ' hold.
        TextBox_Firma1.Enabled = False
        TextBox_Firma2.Enabled = False
    End Sub

    Private Sub Button_Speichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Speichern.Click
        ' Namen is built as "Nachname, Vorname" (for example "Muster, Anna"), so both parts are
        ' required.
        If TextBox_Nachname.Text = String.Empty Or TextBox_Vorname.Text = String.Empty Then
            MessageBox.Show("Bitte Nachnamen und Vornamen eingeben!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        DBconnect()
        ' Each key is both a column name and a parameter name. A new contact gets Status "1" and
        ' Kontakt_ID "0" until the update below; a person gets Status "0" and Kontakt_ID =
        ' ID_Kontakt.
        Dim Werte As New Dictionary(Of String, String) From {
            {"Firma1", TextBox_Firma1.Text}, {"Firma2", TextBox_Firma2.Text}, {"Nachname", TextBox_Nachname.Text},
            {"Vorname", TextBox_Vorname.Text}, {"Namen", TextBox_Nachname.Text & ", " & TextBox_Vorname.Text},
            {"Strasse", TextBox_Strasse.Text}, {"PLZ", TextBox_PLZ.Text}, {"Ort", TextBox_Ort.Text},
            {"Telefon", TextBox_Telefon.Text}, {"Telefon_2", ""}, {"Handy", TextBox_Handy.Text}, {"Email", TextBox_Email.Text},
            {"Email_2", ""}, {"Email_3", ""}, {"Homepage", ""}, {"Geburtstag", ""}, {"Briefanrede", ""}, {"Bemerkung", ""},
            {"Kategorie", "0"}, {"MailingFlag", "N"}, {"Outlook", "N"}, {"Lieferant", "N"}, {"SK", "N"}, {"RV_Mitglied", "N"},
            {"Ermaessigt", "N"}, {"SB1", "0"}, {"SB2", "0"}, {"SB3", "N"}, {"SB4", "N"}, {"SB5", If(CheckBoxBG.Checked, "J", "N")},
            {"SB6", If(Person, "0", "DE")}, {"SB7", TextBox_Rabatt.Text}, {"SB8", "100"}, {"SB9", ""},
            {"Status", If(Person, "0", "1")}, {"Kontakt_ID", If(Person, ID_Kontakt, "0")},
            {"EquusUser", MDI.Benutzer_ID}, {"Last_Change", Date.Now.ToString}}
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Columns and parameters both come from Werte.Keys, so their order matches, for
            ' example "(Firma1,Firma2,...) values (@Firma1,@Firma2,...)".
            cmd.CommandText = "insert into Kontakt (" & String.Join(",", Werte.Keys) & ") values (@" & String.Join(",@", Werte.Keys) & ");"
            cmd.Parameters.Clear()
            For Each Wert As KeyValuePair(Of String, String) In Werte
                ' Appending String.Empty turns a Nothing value into "", so every parameter gets a
                ' value.
                cmd.Parameters.AddWithValue("@" & Wert.Key, Wert.Value & String.Empty)
            Next
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            If Not Person Then
                ' Ein Kontakt ist der Hauptkontakt seiner Gruppe: Kontakt_ID = eigene ID
                cmd.CommandText = "select max(ID_Kontakt) from Kontakt;"
                ' The highest ID_Kontakt is taken as the ID of the row just inserted and replaces
                ' its "0" placeholder.
                Dim Neu As String = CStr(cmd.ExecuteScalar)
                cmd.CommandText = "update Kontakt set Kontakt_ID = @ID where ID_Kontakt = @ID;"
                cmd.Parameters.AddWithValue("@ID", Neu)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            ' The form stays open with its input kept; the Finally block still runs before Exit
            ' Sub.
            MessageBox.Show(ex.Message, "Fehler: Kontakt anlegen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' The list is reloaded and the form closed only after the insert succeeded.
        KontaktListe.LadeKontaktListe(0)
        Close()
    End Sub

    Private Sub Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        Close()
    End Sub

End Class
