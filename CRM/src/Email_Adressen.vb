''' <summary>
''' Adressbuch für Empfänger: sucht die Emailadressen der Kontakte (Email, Email_2, Email_3) und
''' hängt die gewählten an die Empfängerzeile Email.Mailadresse an, die "OK" übernimmt.
''' </summary>
Public Class Email_Adressen

    ''' <summary>
    ''' Untyped connection objects from DBinterface, shared by the search; each search opens the
    ''' connection and closes it in Finally.
    ''' </summary>
    Dim conn
    Dim cmd
    Dim reader
    Dim DatenbankString As String

    Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Private Sub Email_Adressen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DBconnect()
        ' Email is the default instance of the mail window; its Mailadresse is the recipient line
        ' passed in, so addresses already entered are kept.
        TextBox_Empfaenger.Text = Email.Mailadresse
        LadeAdressen()
    End Sub

    ''' <summary>
    ''' Kontakte (ohne Pferde, Status 2), deren Name oder Adresse den Suchtext enthält; eine Zeile je Adresse
    ''' </summary>
    Private Sub LadeAdressen() Handles TextSuche.TextChanged
        ' Until Load has called DBconnect, conn is Nothing and the search is skipped; Load then
        ' runs it once itself.
        If conn Is Nothing Then Exit Sub
        DataGridView_Adressen.Rows.Clear()
        If DataGridView_Adressen.ColumnCount = 0 Then
            DataGridView_Adressen.Columns.Add("Namen", "Name")
            DataGridView_Adressen.Columns.Add("Email", "Email")
        End If
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            Dim Suche = cmd.CreateParameter()
            Suche.ParameterName = "@Suche"
            ' The search text is wrapped in %, so "mue" matches every name or address containing
            ' it anywhere.
            Suche.Value = "%" & TextSuche.Text & "%"
            cmd.Parameters.Add(Suche)
            cmd.CommandText = "SELECT Namen,Email,Email_2,Email_3 FROM Kontakt where Status <> '2' and (Namen like @Suche or Email like @Suche or Email_2 like @Suche or Email_3 like @Suche) order by Namen;"
            reader = cmd.ExecuteReader()
            While reader.Read()
                ' A contact yields one row per column containing "@"; empty columns are skipped,
                ' so a contact with two valid addresses appears twice.
                For Each Spalte As String In {"Email", "Email_2", "Email_3"}
                    Dim Adresse As String = (reader(Spalte) & "").Trim()
                    If Adresse.Contains("@") Then DataGridView_Adressen.Rows.Add(reader("Namen") & "", Adresse)
                Next
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Adressbuch", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
    End Sub

    Private Sub Button_Hinzufuegen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Hinzufuegen.Click, DataGridView_Adressen.CellDoubleClick
        For Each Zeile As DataGridViewRow In DataGridView_Adressen.SelectedRows
            Dim Adresse As String = Zeile.Cells("Email").Value
            TextBox_Empfaenger.Text = If(TextBox_Empfaenger.Text.Trim() = "", Adresse, TextBox_Empfaenger.Text.TrimEnd(" "c, ","c, ";"c) & ", " & Adresse)
        Next
    End Sub

    Private Sub Button_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_OK.Click
        ' Writes the line back to Email.Mailadresse, where the caller reads it after the dialog
        ' closes.
        Email.Mailadresse = TextBox_Empfaenger.Text
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
