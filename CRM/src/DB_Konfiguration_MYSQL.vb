''' <summary>
''' Konfiguration der MySQL-Datenbank (Lizenztypen 3/4/19/20): Server, Datenbank, Benutzer und
''' Passwort stehen in der ini unter [DatabaseMYSQL], wie CheckLicence sie liest (das Passwort
''' AES-verschlüsselt mit dem Servernamen). "Tabellen erstellen" legt die Tabellen der Vorlage
''' NEW_DATA.db3 durch DB_Copy in der Datenbank an, "Weiter" speichert und startet neu.
''' </summary>
Public Class DB_Konfiguration_MYSQL

    Private Function Konfiguration() As INIDatei
        Dim CommonAppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Return New INIDatei(CommonAppData & "\EquusCRMconfig.ini")
    End Function

    ''' <summary>
    ''' Verbindungstext wie DBinterface.Datenbankstring für MySQL
    ''' </summary>
    Private Function Datenbankstring() As String
        Return "Data Source=" & TextBox_Server.Text & ";Database=" & TextBox_Datenbank.Text & ";UID=" & TextBox_Benutzer.Text & ";Password=" & TextBox_Passwort.Text & ";"
    End Function

    Private Sub DB_Konfiguration_MYSQL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ini As INIDatei = Konfiguration()
        TextBox_Server.Text = ini.WertLesen("DatabaseMYSQL", "Server", "", 1024)
        TextBox_Datenbank.Text = ini.WertLesen("DatabaseMYSQL", "Datenbank", "", 1024)
        TextBox_Benutzer.Text = ini.WertLesen("DatabaseMYSQL", "Usename", "root", 1024)
        Dim Passwort As String = ini.WertLesen("DatabaseMYSQL", "Passwort", "", 1024)
        If Passwort.Length > 0 Then
            Dim AES As New AEScrypt
            TextBox_Passwort.Text = AES.DecryptString(Passwort, TextBox_Server.Text)
        End If
    End Sub

    Private Sub Button_Tabellen_Click(sender As Object, e As EventArgs) Handles Button_Tabellen.Click
        ' DB_Copy löscht gleichnamige Tabellen, bevor es sie anlegt.
        If MessageBox.Show("Die Tabellen der Datenbank " & TextBox_Datenbank.Text & " werden neu angelegt, vorhandene Daten darin gehen verloren. Fortfahren?", "Tabellen erstellen", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If
        Dim Kopie As New DB_Copy
        Kopie.Datenbank_erstellen(3, Datenbankstring())
    End Sub

    Private Sub Button_Weiter_Click(sender As Object, e As EventArgs) Handles Button_Weiter.Click
        Dim ini As INIDatei = Konfiguration()
        Dim AES As New AEScrypt
        ini.WertSchreiben("DatabaseMYSQL", "Server", TextBox_Server.Text)
        ini.WertSchreiben("DatabaseMYSQL", "Datenbank", TextBox_Datenbank.Text)
        ini.WertSchreiben("DatabaseMYSQL", "Usename", TextBox_Benutzer.Text)
        ini.WertSchreiben("DatabaseMYSQL", "Passwort", AES.CryptString(TextBox_Passwort.Text, TextBox_Server.Text))
        ' Vor dem Neustart geschrieben, damit CheckLicence sie liest.
        Application.Restart()
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub

End Class
