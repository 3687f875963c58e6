''' <summary>
''' Adds one document type: the load handler calls DBconnect, which takes connection and command
''' objects from DBinterface, and the button handler inserts the entered text into the Art column of
''' DMS_Art through a parameter. The click depends on DBconnect having run first. The form closes
''' after every click, whatever the outcome.
''' </summary>
Public Class DMS_Kat

    'Deklarationen
    Public conn, conn2, cmd, cmd2, reader, reader2 As Object
    ''' <summary>
    ''' Set by DBconnect and applied to conn's connection string on each click.
    ''' </summary>
    Public DatenbankString As String
    Public Datenbank As String

    Public Function DBconnect()
        Dim dbi As New DBinterface

        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1

        'eine weitere Verbindungsinstanz zum DB-Server zweiter Zugriff
        conn2 = dbi.Connection_2
        cmd2 = dbi.Command_2
        reader2 = dbi.DataReader_2

        'Datenbankverbindung
        DatenbankString = dbi.Datenbankstring()
    End Function


    Private Sub DMS_Art_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DBconnect()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Empty input shows a message and closes the form without touching the database.
        If TextDMS_Art_Hintzufügen.Text = String.Empty Then
            MsgBox("Bitte eine Dokumentenart eingeben.")
            Me.Close()
            Exit Sub
        End If

        'Verbindungsparameter setzen
        Me.conn.ConnectionString = DatenbankString
        Me.cmd.Connection = conn

        Try
            'Datenbankverbindung öffnen
            Me.conn.Open()

            'SQL Abfrage: insert into Tabellenname (Spaltenname) values (@Parameter)
            Me.cmd.CommandText = "insert into DMS_Art (Art) values (@Art)"
            ' Clearing first keeps a parameter from an earlier click off the command, so @Art is
            ' added only once.
            Me.cmd.Parameters.Clear()
            Dim param As Object = Me.cmd.CreateParameter()
            param.ParameterName = "@Art"
            param.Value = TextDMS_Art_Hintzufügen.Text
            Me.cmd.Parameters.Add(param)

            ' Number of rows inserted; the success message appears only when it is above zero.
            Dim recordsAffected As Integer = cmd.ExecuteNonQuery

            If recordsAffected > 0 Then
                MsgBox("Es wurde eine neue Dokumentenart hizugefügt.")
            End If

            'Fehlermeldung ausgeben, falls die SQL-Anweisung nicht ausgeführt werden kann
        Catch ex As Exception
            ' Any failure while opening or inserting is reported here, and Finally still closes
            ' the connection.
            MessageBox.Show(ex.Message, "Fehler neue Kategorie: Kategorie speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            'Verbindung zum DB-Server trennen
            conn.Close()
        End Try

        Me.Close()

    End Sub


End Class
