''' <summary>
''' Konfiguration der SQL Server-Datenbank (Lizenztypen 1/2/17/18): die Verbindung steht als
''' Verbindungstext in der ini unter [DatabasepathMSSQL] Path, wie DBinterface ihn liest.
''' "Suchen" listet die SQL Server im Netz, "Tabellen erstellen" legt die Tabellen der Vorlage
''' NEW_DATA.db3 durch DB_Copy an, "Weiter" speichert und startet neu.
''' </summary>
Public Class DB_Konfiguration_MSSQL_Server

    ''' <summary>
    ''' Each call opens the shared configuration file in the common application data folder, so
    ''' loading and saving always use the same file.
    ''' </summary>
    Private Function Konfiguration() As INIDatei
        Dim CommonAppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Return New INIDatei(CommonAppData & "\EquusCRMconfig.ini")
    End Function

    ''' <summary>
    ''' Verbindungstext aus den Feldern: Windows-Anmeldung oder Benutzer und Passwort
    ''' </summary>
    Private Function Datenbankstring() As String
        ' The builder handles the quoting, so values that contain semicolons or equals signs still
        ' give a valid connection string.
        Dim Verbindung As New System.Data.SqlClient.SqlConnectionStringBuilder
        Verbindung.DataSource = ComboBox_Server.Text
        Verbindung.InitialCatalog = TextBox_Datenbank.Text
        ' With Windows login, the user and password fields are left out of the string even if they
        ' are filled in.
        If CheckBox_Windows.Checked Then
            Verbindung.IntegratedSecurity = True
        Else
            Verbindung.UserID = TextBox_Benutzer.Text
            Verbindung.Password = TextBox_Passwort.Text
        End If
        Return Verbindung.ConnectionString
    End Function

    Private Sub DB_Konfiguration_MSSQL_Server_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ini As INIDatei = Konfiguration()
        ' The builder parses the stored text back into separate fields. The default's
        ' Trusted_Connection=Yes therefore shows up as IntegratedSecurity = True.
        Dim Verbindung As New System.Data.SqlClient.SqlConnectionStringBuilder(ini.WertLesen("DatabasepathMSSQL", "Path", "Server=.\SQLEXPRESS;Database=CRM;Trusted_Connection=Yes;", 1024))
        ComboBox_Server.Text = Verbindung.DataSource
        TextBox_Datenbank.Text = Verbindung.InitialCatalog
        ' If this changes the box from its designer value, CheckedChanged fires and enables or
        ' disables the user and password boxes to match.
        CheckBox_Windows.Checked = Verbindung.IntegratedSecurity
        TextBox_Benutzer.Text = Verbindung.UserID
        TextBox_Passwort.Text = Verbindung.Password
    End Sub

    Private Sub CheckBox_Windows_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Windows.CheckedChanged
        TextBox_Benutzer.Enabled = Not CheckBox_Windows.Checked
        TextBox_Passwort.Enabled = Not CheckBox_Windows.Checked
    End Sub

    Private Sub Button_Suchen_Click(sender As Object, e As EventArgs) Handles Button_Suchen.Click
        Try
            ' This enumerates the SQL Server instances that answer on the network and returns a
            ' table with ServerName and InstanceName columns.
            Dim Server As DataTable = System.Data.Sql.SqlDataSourceEnumerator.Instance.GetDataSources()
            ComboBox_Server.Items.Clear()
            For Each Zeile As DataRow In Server.Rows
                ' A default instance has an empty or null InstanceName and is listed by server
                ' name only. A named instance becomes Server\Instance, for example PC1 with
                ' SQLEXPRESS gives PC1\SQLEXPRESS.
                If IsDBNull(Zeile("InstanceName")) OrElse Zeile("InstanceName") = "" Then
                    ComboBox_Server.Items.Add(Zeile("ServerName"))
                Else
                    ComboBox_Server.Items.Add(Zeile("ServerName") & "\" & Zeile("InstanceName"))
                End If
            Next
            If ComboBox_Server.Items.Count > 0 Then
                ComboBox_Server.DroppedDown = True
            Else
                MessageBox.Show("Es wurde kein SQL Server gefunden.", "SQL Server suchen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SQL Server suchen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Button_Tabellen_Click(sender As Object, e As EventArgs) Handles Button_Tabellen.Click
        ' DB_Copy löscht gleichnamige Tabellen, bevor es sie anlegt.
        If MessageBox.Show("Die Tabellen der Datenbank " & TextBox_Datenbank.Text & " werden neu angelegt, vorhandene Daten darin gehen verloren. Fortfahren?", "Tabellen erstellen", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If
        ' Type 2 selects SQL Server in DB_Copy. The string comes from the current fields, not the
        ' ini, so tables can be created before saving. DB_Copy reports its own errors.
        Dim Kopie As New DB_Copy
        Kopie.Datenbank_erstellen(2, Datenbankstring())
    End Sub

    Private Sub Button_Weiter_Click(sender As Object, e As EventArgs) Handles Button_Weiter.Click
        Konfiguration().WertSchreiben("DatabasepathMSSQL", "Path", Datenbankstring())
        ' Vor dem Neustart geschrieben, damit DBinterface ihn liest.
        Application.Restart()
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        ' Closing without Weiter leaves the ini file unchanged.
        Me.Close()
    End Sub

End Class
