''' <summary>
''' Lets the user create or pick an SQLite database file, save its path to an INI file in the common
''' application data folder, and back up the configured database. Creating copies a NEW_DATA.db3
''' template from the startup folder into a chosen folder and renames it to the entered name.
''' Searching picks an existing .db3 file. Either way TextBox_DB_Pfad is filled and Button_Weiter is
''' enabled. Button_Weiter writes that path under DatabasepathSQLITE/Path, the same entry
''' Button_Backup reads, and then restarts the application.
''' </summary>
Public Class DB_Konfiguration_SQLite


    Private Sub Button_Erstellen_Click(sender As Object, e As EventArgs) Handles Button_Erstellen.Click
        Dim file2Create As String
        Dim folderDlg As New FolderBrowserDialog
        folderDlg.ShowNewFolderButton = False
        If (folderDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' The trailing backslash is added here because the file paths below are joined to this
            ' folder by plain concatenation.
            file2Create = folderDlg.SelectedPath & "\"
        Else
            Return
        End If

        Dim tmpFolder As String = System.IO.Path.GetTempPath()

        ' The template is always taken from the application's startup folder.
        tmpFolder = String.Format("{0}\{1}.{2}", Application.StartupPath, "NEW_DATA", "db3")
        Dim file2Copy As String = String.Format("{0}{1}.{2}", file2Create, "NEW_DATA", "db3")
        Dim file2Rename As String = String.Format("{0}{1}.{2}", file2Create, TextBox_DB_Name_Neu.Text, "db3")

        ' File.Copy and File.Move do not overwrite here, so an existing NEW_DATA.db3 in the
        ' folder raises an exception that is not caught; an existing target name is reported.
        System.IO.File.Copy(tmpFolder, file2Copy)
        Try
            System.IO.File.Move(file2Copy, file2Rename)
        Catch ex As Exception
            ' Deleting the copied template after a failed rename keeps a stray NEW_DATA.db3 out of
            ' the chosen folder.
            System.IO.File.Delete(file2Copy)
            MessageBox.Show(ex.Message & file2Rename, "Datenbank", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End Try
        TextBox_DB_Pfad.Text = file2Rename
        If TextBox_DB_Pfad.Text.Length > 0 Then
            Button_Weiter.Enabled = True
            RadioButton_Datei.Checked = True

        End If

    End Sub

    Private Sub Button_Suchen_Click(sender As Object, e As EventArgs) Handles Button_Suchen.Click
        Dim DBFile As String
        Dim openFileDialog1 As New System.Windows.Forms.OpenFileDialog()
        ' Only .db3 files are offered.
        openFileDialog1.Filter = "Datenbankdateien (*.db3)|*.db3"
        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DBFile = openFileDialog1.FileName
            TextBox_DB_Pfad.Text = DBFile
        Else
            ' Cancelling leaves the previous path and the button state as they were.
            Return
        End If
        If TextBox_DB_Pfad.Text.Length > 0 Then
            Button_Weiter.Enabled = True
        End If
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub

    Private Sub Button_Weiter_Click(sender As Object, e As EventArgs) Handles Button_Weiter.Click
        Dim CommonAppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Dim CRMConfigPath As String = CommonAppData & "\EquusCRMconfig.ini"
        Dim datei As INIDatei = New INIDatei(CRMConfigPath)
        datei.WertSchreiben("DatabasepathSQLITE", "Path", TextBox_DB_Pfad.Text)
        Application.Restart()
    End Sub


    ''' <summary>
    ''' One handler covers both states, because unchecking RadioButton_Neu also raises
    ''' CheckedChanged.
    ''' </summary>
    Private Sub RadioButton_Neu_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Neu.CheckedChanged
        If RadioButton_Neu.Checked = True Then
            GroupBox_Datei.Enabled = False
            GroupBox_Neu.Enabled = True

        Else
            GroupBox_Datei.Enabled = True
            GroupBox_Neu.Enabled = False

        End If
    End Sub

    Private Sub Button_Backup_Click(sender As Object, e As EventArgs) Handles Button_Backup.Click

        Dim CommonAppData As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Dim CRMConfigPath As String = CommonAppData & "\EquusCRMconfig.ini"
        Dim datei As INIDatei = New INIDatei(CRMConfigPath)
        Dim sqliteDB As String
        ' Reads the configured database path, with an empty string as the default.
        sqliteDB = datei.WertLesen("DatabasepathSQLITE", "Path", "", 1024)



        '---------------------------------------------------------------------------------------------
        Dim file2Create As String
        Dim folderDlg As New FolderBrowserDialog
        folderDlg.ShowNewFolderButton = False
        If (folderDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            file2Create = folderDlg.SelectedPath
        Else
            Return
        End If
        ' The short date format depends on the current culture, and slashes would act as directory
        ' separators in the file name, so they become dashes.
        Dim heutigesDatum As String = DateTime.Today.ToShortDateString().Replace("/", "-")

        ' SelectedPath has no trailing separator, so the name starts with a backslash. File.Copy
        ' does not overwrite, so a second backup on the same day fails with a message.
        file2Create = String.Format("{0}{1}.{2}", file2Create, "\BrimeroCRM_Backup_DATA_" & heutigesDatum, "db3")

        Try
            System.IO.File.Copy(sqliteDB, file2Create)
        Catch ex As Exception
            MessageBox.Show(ex.Message & file2Create, "Datenbankbackup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


        ' The form closes whether or not the backup succeeded.
        Me.Close()
    End Sub
End Class
