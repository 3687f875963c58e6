''' <summary>
''' Die Emailsignaturen des Benutzers (Tabelle Email_Signatur): anlegen, ändern, löschen, eine als
''' Standard, die Email_schreiben zuerst anbietet.
''' </summary>
Public Class Email_Signatur

    ''' <summary>
    ''' ID of the signature being edited; 0 means a new, unsaved one, which makes saving insert
    ''' instead of update and blocks deleting.
    ''' </summary>
    Dim ID_Signatur As Integer = 0

    ''' <summary>
    ''' Untyped connection objects from DBinterface, shared by all queries of this window; each
    ''' query opens the connection and closes it in Finally.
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

    ''' <summary>
    ''' Adds a named parameter to the shared command; callers clear cmd.Parameters first.
    ''' </summary>
    Private Sub Parameter(ByVal Name As String, ByVal Wert As Object)
        Dim P = cmd.CreateParameter()
        P.ParameterName = Name
        P.Value = Wert
        cmd.Parameters.Add(P)
    End Sub

    Private Sub Email_Signatur_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DBconnect()
        LadeSignaturen()
        ' Starts with an empty form and no signature selected.
        Button_Neu_Click(Nothing, Nothing)
    End Sub

    Private Sub LadeSignaturen()
        ' The list is bound to a DataTable: ValueMember is the ID, DisplayMember the name, with "
        ' (Standard)" appended where Standard is 'J'.
        Dim Liste As New DataTable
        Liste.Columns.Add("ID_Signatur", GetType(Integer))
        Liste.Columns.Add("Name", GetType(String))
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            Parameter("@EquusUser", MDI.Benutzer_ID & "")
            cmd.CommandText = "SELECT ID_Signatur,Name,Standard FROM Email_Signatur where EquusUser = @EquusUser order by Name;"
            reader = cmd.ExecuteReader()
            While reader.Read()
                Liste.Rows.Add(reader("ID_Signatur"), reader("Name") & If(reader("Standard") & "" = "J", " (Standard)", ""))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler LadeSignaturen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        ' Setting DataSource and SelectedIndex raises SelectedIndexChanged; the handler is
        ' detached meanwhile so binding loads no signature, and the list ends with nothing
        ' selected.
        RemoveHandler ListBox_Signaturen.SelectedIndexChanged, AddressOf ListBox_Signaturen_SelectedIndexChanged
        ListBox_Signaturen.DataSource = Liste
        ListBox_Signaturen.DisplayMember = "Name"
        ListBox_Signaturen.ValueMember = "ID_Signatur"
        ListBox_Signaturen.SelectedIndex = -1
        AddHandler ListBox_Signaturen.SelectedIndexChanged, AddressOf ListBox_Signaturen_SelectedIndexChanged
    End Sub

    Private Sub ListBox_Signaturen_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Button_Neu_Click sets SelectedIndex -1, which arrives here and must load nothing.
        If ListBox_Signaturen.SelectedIndex < 0 Then Exit Sub
        ' SelectedValue is the ID_Signatur of the bound row, so a later save or delete acts on
        ' this signature.
        ID_Signatur = ListBox_Signaturen.SelectedValue
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            Parameter("@ID_Signatur", ID_Signatur)
            cmd.CommandText = "SELECT Name,Signatur,Standard FROM Email_Signatur where ID_Signatur = @ID_Signatur;"
            reader = cmd.ExecuteReader()
            If reader.Read() Then
                TextBox_Name.Text = reader("Name") & ""
                TextBox_Signatur.Text = reader("Signatur") & ""
                CheckBox_Standard.Checked = (reader("Standard") & "" = "J")
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler LadeSignatur", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
    End Sub

    Private Sub Button_Neu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Neu.Click
        ID_Signatur = 0
        ListBox_Signaturen.SelectedIndex = -1
        TextBox_Name.Text = ""
        TextBox_Signatur.Text = ""
        CheckBox_Standard.Checked = False
    End Sub

    ''' <summary>
    ''' Legt die Signatur an oder ändert sie; eine Standardsignatur nimmt den anderen des Benutzers den Standard
    ''' </summary>
    Private Sub Button_Speichern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Speichern.Click
        ' A blank name is refused before any database work.
        If TextBox_Name.Text.Trim() = "" Then
            MessageBox.Show("Bitte einen Namen eingeben.", "Signatur", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            ' Before the checked signature is stored with Standard 'J', every signature of the
            ' user is reset to 'N' on the same open connection, so the saved one becomes the
            ' user's only standard.
            If CheckBox_Standard.Checked Then
                cmd.Parameters.Clear()
                Parameter("@EquusUser", MDI.Benutzer_ID & "")
                cmd.CommandText = "update Email_Signatur set Standard = 'N' where EquusUser = @EquusUser;"
                cmd.ExecuteNonQuery()
            End If
            cmd.Parameters.Clear()
            Parameter("@Name", TextBox_Name.Text)
            Parameter("@Signatur", TextBox_Signatur.Text)
            Parameter("@Standard", If(CheckBox_Standard.Checked, "J", "N"))
            Parameter("@EquusUser", MDI.Benutzer_ID & "")
            ' ID 0 inserts a new row; otherwise the update is limited to this ID and the current
            ' user.
            If ID_Signatur = 0 Then
                cmd.CommandText = "insert into Email_Signatur (Name,Signatur,Standard,EquusUser) values (@Name,@Signatur,@Standard,@EquusUser);"
            Else
                Parameter("@ID_Signatur", ID_Signatur)
                cmd.CommandText = "update Email_Signatur set Name = @Name, Signatur = @Signatur, Standard = @Standard where ID_Signatur = @ID_Signatur and EquusUser = @EquusUser;"
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Signatur speichern", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        ' The list is reloaded and the form reset, so ID_Signatur is 0 again and the next save
        ' creates a new signature unless one is selected first.
        LadeSignaturen()
        Button_Neu_Click(Nothing, Nothing)
    End Sub

    Private Sub Button_Loeschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Loeschen.Click
        ' Nothing to delete while no saved signature is selected.
        If ID_Signatur = 0 Then Exit Sub
        If MessageBox.Show("Die Signatur " & TextBox_Name.Text & " löschen?", "Signatur löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            Parameter("@ID_Signatur", ID_Signatur)
            cmd.CommandText = "delete from Email_Signatur where ID_Signatur = @ID_Signatur;"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler Signatur löschen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        ' Reloads the list and clears the form, so the deleted ID does not stay in ID_Signatur.
        LadeSignaturen()
        Button_Neu_Click(Nothing, Nothing)
    End Sub

    Private Sub Button_Schliessen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Schliessen.Click
        Close()
    End Sub

End Class
