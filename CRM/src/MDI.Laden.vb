' Runs startup and session handling for the main MDI window. On load it clears leftover plugin
' folders and builds the toolbar. It then checks the licence and shows the licence panel, the
' database configuration panel or the main docked view. Once the database answers, it updates both
' databases, loads tenant variables, starts the mail timer and begins login. DBconnect fills the
' shared fields conn, cmd, reader and DatenbankString, which the connection check, auto-login and
' logout reuse. LoginStart and Abmelden call each other, so a failed or cancelled login returns to
' the login unless LoginClose is set.
Imports System.IO
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.Common
Imports System.Data.SQLite


Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MDI-Form Laden
    ''' </summary>
    Private Sub MDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

        Catch ex As Exception

        End Try
        ' Restores the window state that MDI_FormClosing saved to the settings on the previous
        ' exit.
        Me.WindowState = My.Settings.Fensterstatus
        'plugins
        PluginManager.Instance.MainForm = Me

        'Kompletten temporär unzip-Ordner löschen
        Try
            ' Deletes the whole temporary unzip folder recursively. Any error, such as a locked
            ' file, is swallowed so startup continues.
            If System.IO.Directory.Exists(PluginManager.Instance.PluginUnzipPath) Then
                System.IO.Directory.Delete(PluginManager.Instance.PluginUnzipPath, True)
            End If
        Catch ex As Exception
        End Try

        ' prüfen, ob installierte plugins unvollständige verzeichnisse hinterlassen haben
        Try
            ' Subfolders of the plugin path whose full path is not in the installed list are
            ' deleted with their contents, so leftover folders from incomplete installs go away.
            ' Errors stop the scan silently.
            Dim li = PluginManager.Instance.ReadInstalledPaths()
            Dim dirs = System.IO.Directory.GetDirectories(PluginManager.Instance.PluginPath)
            For i = 0 To dirs.Length - 1 Step 1
                If (Not li.Contains(dirs(i))) Then
                    If System.IO.Directory.Exists(dirs(i)) Then
                        System.IO.Directory.Delete(dirs(i), True)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

        'Emailserver abrufen
        tEmail.Interval = Email_Intervall * 60000
        ' The timer interval above converts Email_Intervall minutes to milliseconds, so 5 gives
        ' 300000. The mail worker may report progress and can be cancelled.
        bgw_email.WorkerReportsProgress = True
        bgw_email.WorkerSupportsCancellation = True

        'Programmversion auslesen
        VersionString = " Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & " "
        ' The title gets Major.Minor.Build, so 2.1.45 gives " Version 2.1.45 ". CheckLicence later
        ' replaces Me.Text for most licence types; types 1, 2, 17 and 18 keep this title.
        Me.Text = Me.Text & " " & VersionString

        ' The panel is filled here but is added to the form only when the licence check succeeds.
        Dim tsp_toolbar As New ToolStripPanel

        tsp_toolbar.Dock = DockStyle.Top

        ' The phone toolbar joins only if plugin 901 is available and IsPhoner reports the phone
        ' program exists. It is still hidden a few lines further down.
        If PluginManager.Instance.Is_Plugin_availlable(901) Then
            If IsPhoner.PhonerExists Then
                tsp_toolbar.Join(ToolStripPhoner)
            End If
        End If

        tsp_toolbar.Join(ToolStrip_Navigation)
        tsp_toolbar.BackColor = My.Settings.ToolstripColor

        'Lizenz check
        If CheckLicence() = False Then
            ' Without a valid licence, the licence panel fills the form. The database panel and
            ' the main dock view are hidden, and the status bar is switched off.
            Me.Controls.Remove(tsp_toolbar)
            Me.Controls.Remove(MenuStrip)
            Me.StatusStrip.Visible = False
            Me.Panel_Lizenz.Dock = DockStyle.Fill
            Me.Panel_DB_Konf.Visible = False
            Me.DockPanel_Standardansicht.Visible = False
        Else
            ' Applies the custom renderer to every ToolStrip through ToolStripManager once the
            ' toolbar and menu are in place.
            Me.Controls.Add(tsp_toolbar)
            Me.Controls.Add(MenuStrip)
            ToolStripManager.Renderer = New ToolStripProfessionalRenderer(New CustomProfessionalColors)
            'Menüs deaktivieren
            Me.EditMenu.Enabled = False
            ' These menus start disabled or hidden. Abmelden resets the same set, so the
            ' logged-out state matches startup.
            Me.ViewMenu.Enabled = False
            Me.ToolsMenu.Enabled = False
            Me.WindowsMenu.Enabled = False
            Me.ExtrasToolStripMenuItem.Enabled = False
            Me.MandantVerwaltenToolStripMenuItem.Visible = False
            Me.MeinPasswortÄndernToolStripMenuItem.Visible = False

            Me.ToolStripPhoner.Visible = False
            Me.ToolStripStatusLabel6.Text = String.Empty
            Me.ToolStripSeparator13.Visible = False

            'DB Schema
            If DBconnectCheck() = False Then
                ' The database could not be reached, so the configuration panel fills the form
                ' instead of the main view.
                Me.DockPanel_Standardansicht.Visible = False
                Me.Panel_Lizenz.Visible = False
                Me.Panel_DB_Konf.Dock = DockStyle.Fill
            Else
                '-------- Hauptfenster --------
                Me.DockPanel_Standardansicht.Dock = DockStyle.Fill
                Me.Panel_Lizenz.Visible = False
                Me.Panel_DB_Konf.Visible = False

                'Lizenz Prüfung
                Dim LvZ As Lizenz = New Lizenz
                ' Reads the licence type again. CheckLicence already stored the same value in
                ' DatenbankID.
                DatenbankID = LvZ.LizenzTyp()
                Select Case DatenbankID
                    ' For these licence types, a failed network licence check deletes the user
                    ' licence file in the common application data folder and restarts the program.
                    ' Exit Sub stops the rest of the load from running against the current state.
                    Case 0, 4, 20, 3, 19
                        If LvZ.Network_License_Check(LvZ.Demo_Lizenznummer()) = False Then
                            Dim Lizdat As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                            Dim fl_user As String = Lizdat + "\Equus_user.lic"
                            IO.File.Delete(fl_user)
                            Application.Restart()
                            Exit Sub
                        End If
                End Select


                ' Calls Write_License_DB only when Network_License_my_Check reports false for the
                ' demo licence number.
                If LvZ.Network_License_my_Check(LvZ.Demo_Lizenznummer()) = False Then
                    LvZ.Write_License_DB()
                End If

                'DB Update
                Dim DBU As New DB_Update
                ' Updates the main database first with its connection string and licence type. It
                ' then updates the local NEW_DATA.db3 beside the executable with type 0.
                ' FailIfMissing=true makes opening fail instead of creating an empty file when it
                ' is absent.
                DBU.DBconnect()
                DBU.DBUpdate(DatenbankString, LvZ.LizenzTyp())

                'Update NEW_DATA - DB und Tabellen
                Dim sAppPath = Application.StartupPath
                Dim NewDataFile = sAppPath + "\NEW_DATA.db3"
                Dim DSNewString As String = "Data Source=" & NewDataFile & ";FailIfMissing=true;"
                DBU.DBconnect_New_DATA()
                DBU.DBUpdate(DSNewString, 0)

                'Multimandantenversion überprüfen -> DB Variablen
                If PluginManager.Instance.Is_Plugin_availlable(902) Then
                    ' Multimandant is set only when plugin 902 is present, before tenant 1's
                    ' variables are loaded.
                    Multimandant = True
                End If
                'Globale Variablen laden
                LadeMandantVariablen(1)


                'AutoUpdate
                If Onlineupdate = "J" Then
                    ' The update check runs only when Onlineupdate is "J" and receives the
                    ' program's command line.
                    Dim AuUp As New AutoUpdate
                    AuUp.AutoUpdateCheck(CommandLine)
                End If

                'Emailserver abrufen
                tEmail.Enabled = True
                ' Mail polling starts before login. Abmelden stops the timer again on logout.
                tEmail.Start()

                'Startformular Laden
                LoginStart()

                'Navmenüs auslesen
                Dim PMNI_NAV_Finanzen As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(1)

                ' Each of the three blocks asks for plugin menu list 1 and hides the plugins menu
                ' when that list is empty.
                If PMNI_NAV_Finanzen.Count = 0 Then
                    Me.PluginsToolStripMenu_plugins.Visible = False
                End If
                ' Copies the existing dropdown entries of each navigation split button into its
                ' *_old list, keeping a snapshot of the built-in entries.
                For Each tsmi As ToolStripMenuItem In Me.ToolStripSplitButton_Nav_Finanzen.DropDownItems
                    Try
                        menulist_NAV_Finanzen_old.Add(tsmi)
                    Catch ex As Exception
                    End Try
                Next

                Dim PMNI_NAV_Pferd As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(1)

                If PMNI_NAV_Pferd.Count = 0 Then
                    Me.PluginsToolStripMenu_plugins.Visible = False
                End If
                ' Snapshot of the horse management dropdown, built the same way.
                For Each tsmi As ToolStripMenuItem In Me.ToolStripSplitButton_Nav_Pferdeverwaltung.DropDownItems
                    Try
                        menulist_NAV_Pferdeverwaltung_old.Add(tsmi)
                    Catch ex As Exception
                    End Try
                Next

                Dim PMNI_NAV_RST As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(1)

                If PMNI_NAV_RST.Count = 0 Then
                    Me.PluginsToolStripMenu_plugins.Visible = False
                End If
                ' Snapshot of the riding lesson dropdown, built the same way.
                For Each tsmi As ToolStripMenuItem In Me.ToolStripSplitButton_Nav_Reitstunden.DropDownItems
                    Try
                        menulist_NAV_Reitstunden_old.Add(tsmi)
                    Catch ex As Exception

                    End Try
                Next

            End If
        End If
    End Sub


    ''' <summary>
    ''' Fensterstatus speichern
    ''' </summary>
    Private Sub MDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Stores the window state so MDI_Load can restore it at the next start.
        My.Settings.Fensterstatus = Me.WindowState
        My.Settings.Save()
        ' Releases the phone reference before the forced collection while the form closes.
        myPhoner = Nothing
        GC.Collect()

    End Sub


    ''' <summary>
    ''' Datenbankobjekte erzeugen
    ''' </summary>
    Public Function DBconnect() As Object
        ' Creates connection, command and reader objects for both slots, plus the connection
        ' string, from DBinterface. Every later database method here reuses these fields. The
        ' function returns Nothing and callers ignore the result.
        Dim DBI As New DBinterface
        conn = DBI.Connection_1()
        cmd = DBI.Command_1()
        reader = DBI.DataReader_1()
        conn2 = DBI.Connection_2()
        cmd2 = DBI.Command_2()
        reader2 = DBI.DataReader_2()
        DatenbankString = DBI.Datenbankstring()
    End Function


    ''' <summary>
    ''' Verbindung zur Datenbank prüfen
    ''' </summary>
    Public Function DBconnectCheck() As Boolean
        ' DatenbankID hat CheckLicence aus der geprüften Lizenz gesetzt.
        Select Case DatenbankID
            ' SQLite licence types 0 and 16: opening the connection is the probe. The database
            ' file path then comes from the ini file to show its size. Finally closes the
            ' connection even after Return True.
            Case 0, 16
                Try
                    DBconnect()
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open()
                    ToolStripStatusLabel2.Text = "Verbunden mit der Datenbank."
                    Dim Lizdat As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                    Dim fl_ini As String = Lizdat & "\EquusCRMconfig.ini"
                    Dim ini As New INIDatei(fl_ini)
                    Datenbankpfad = ini.WertLesen("DatabasepathSQLITE", "Path", "Empty", 1024)
                    ToolStripStatusDatenbank.Text = "Datenbankgröße: " & Funktionen.GetFileSize(Datenbankpfad)
                    My.Forms.Übersicht.Label_Datenbank.Text = "SQLite Datenbank"
                    Return True
                Catch ex As Exception
                    ToolStripStatusLabel2.Text = "Keine Verbindung zur Datenbank"
                    Return False
                Finally
                    conn.Close()
                End Try
            ' Server licence types: opening the connection is the probe. Only SqlException is
            ' caught here, so other exception types reach the caller.
            Case 1, 2, 17, 18
                Try
                    DBconnect()
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open()
                    ToolStripStatusLabel2.Text = "Verbunden mit dem Datenbank-Server."
                    My.Forms.Übersicht.Label_Datenbank.Text = "MSSQL Datenbank"
                    Return True
                Catch ex As SqlException
                    ToolStripStatusLabel2.Text = "Keine Verbindung zum Datenbank-Server"
                    Return False
                Finally
                    conn.Close()
                End Try
            ' MySQL licence types: the probe also runs a query on Artikel. A server that accepts
            ' the login but fails that query with a MySqlException also counts as no connection.
            Case 3, 4, 19, 20
                Try
                    Dim sql As String = "Select ID_Artikel,Bezeichnung_lang from Artikel;"
                    DBconnect()
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open()
                    cmd.CommandText = sql
                    reader = cmd.ExecuteReader()
                    ToolStripStatusLabel2.Text = "Verbunden mit dem Datenbank-Server."
                    My.Forms.Übersicht.Label_Datenbank.Text = "MySQL Datenbank"
                    Return True
                Catch ex As MySqlException
                    ToolStripStatusLabel2.Text = "Keine Verbindung zum Datenbank-Server"
                    Return False
                Finally
                    conn.Close()
                End Try
        End Select
        ' Any DatenbankID not listed returns False, which makes MDI_Load show the configuration
        ' panel.
        Return False
    End Function


    ''' <summary>
    ''' Lizenz prüfen
    ''' </summary>
    Public Function CheckLicence() As Boolean
        ' Repeats Lizenzprüfung until it succeeds. The loop ends with False only once
        ' Programmschliessen is true.
        Try
            Dim LvZ As New Lizenz
            While Not LvZ.Lizenzprüfung()
                If Programmschliessen Then
                    Return False
                End If
            End While
            ' Expiry and today are compared as the strings from GetTimestamp. For a demo ending
            ' today the values are equal, Not (a > a) holds, and False is returned.
            Dim DemoEnde As String = Funktionen.GetTimestamp(CDate(LvZ.DemoDatum()))
            Dim Heute As String = Funktionen.GetTimestamp(Date.Today)
            Dim IsDemo As Boolean = LvZ.Demo()
            If IsDemo Then
                If Not DemoEnde > Heute Then
                    Return False
                End If
            End If
            DatenbankID = LvZ.LizenzTyp()
            Select Case DatenbankID
                Case 3, 4, 19, 20
                    ' For the MySQL types, server, database, user and password are read from the
                    ' config ini. The password is decrypted with the server name as key. The
                    ' defaults are " " for server and database and "root" for the user; the key
                    ' "Usename" is used as it stands.
                    Dim AES As New AEScrypt
                    Dim Lizdat As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                    Dim fl_ini As String = Lizdat & "\EquusCRMconfig.ini"
                    Dim ini As New INIDatei(fl_ini)
                    mysqlServer = ini.WertLesen("DatabaseMYSQL", "Server", " ", 1024)
                    mysqlDatenbank = ini.WertLesen("DatabaseMYSQL", "Datenbank", " ", 1024)
                    mysqlUsername = ini.WertLesen("DatabaseMYSQL", "Usename", "root", 1024)
                    mysqlPasswort = AES.DecryptString(ini.WertLesen("DatabaseMYSQL", "Passwort", "", 1024), CStr(mysqlServer))
            End Select
            VersionString = " Version " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & " "
            ' Sets the title per licence type. The server types also start a helper executable
            ' from the working directory. Client and server types hide the database size label.
            Select Case DatenbankID
                Case 0, 16
                    Me.Text = "EquusCRM Einzelplatz " & VersionString
                Case 4, 20
                    Me.Text = "EquusCRM Client " & VersionString
                    ToolStripStatusDatenbank.Visible = False
                Case 3, 19
                    Me.Text = "EquusCRM Server " & VersionString
                    Process.Start("AlvoRa.exe")
                    ToolStripStatusDatenbank.Visible = False
                Case 1
                Case 2
                Case 17
                Case 18
            End Select
            Return True
        Catch ex As Exception
            ' Any exception, such as an unreadable licence file, shows this message. It returns
            ' False, so MDI_Load shows the licence panel.
            MessageBox.Show("Die Lizenz-Datei ist fehlerhaft oder kann nicht geöffnet werden!", "EquusCRM Lizenzprüfung", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Automatische Anmeldung prüfen
    ''' </summary>
    Public Function AutoLogInCheck() As Boolean
        ' Looks for a user whose LogInFlag is 'J' and, if found, sets the global user fields and
        ' rights without showing the dialog.
        Dim sVorname, sNachname, sDatumAnfang, sDatumEnde As String
        Dim HatZeilen As Boolean
        Dim AutoLogin As Boolean
        Dim AES As New AEScrypt
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM EquusUser where LogInFlag = 'J';"
            reader = cmd.ExecuteReader()
            HatZeilen = reader.HasRows
            ' Only the first flagged row is used.
            If HatZeilen Then
                reader.Read()
                sVorname = reader("Vorname")
                sNachname = reader("Nachname")
                Benutzer_ID = reader("ID_User")
                Benutzer = reader("Kurzzeichen")
                sDatumAnfang = reader("DatumAnfangUNIX")
                sDatumEnde = reader("DatumEndeUNIX")
                ' User 1 skips the validity window. Any other user whose start timestamp is after
                ' today, or whose end timestamp is before today, is logged out with LoginClose
                ' set, so Abmelden does not reopen the login. A start date of tomorrow takes the
                ' first branch.
                If Benutzer_ID > 1 Then
                    If sDatumAnfang > Funktionen.GetTimestamp(Date.Today) Then
                        reader.Close()
                        conn.Close()
                        LoginClose = True
                        Abmelden()
                        Return False
                    ElseIf sDatumEnde < Funktionen.GetTimestamp(Date.Today) Then
                        reader.Close()
                        conn.Close()
                        LoginClose = True
                        Abmelden()
                        Return False
                    End If
                End If
                If Benutzer_ID = 1 Then
                    ' User 1 gets "J" at all 10000 rights positions. Other users get the rights
                    ' decrypted from their Rechte column.
                    For i As Integer = 0 To 9999
                        RechteString(i) = "J"c
                    Next
                Else
                    RechteString = AES.DecryptString(CStr(reader("Rechte")), Nothing)
                End If
                reader.Close()
                ToolStripStatusLabel6.Text = "Angemeldet als " & sVorname & " " & sNachname
                Benutzername = sVorname & " " & sNachname
                AutoLogin = True
            Else
                AutoLogin = False
            End If
            ' On any exception the Catch swallows it, AutoLogin keeps its default False, and the
            ' connection is still closed.
            reader.Close()
        Catch ex As Exception
        Finally
            conn.Close()
        End Try
        Return AutoLogin
    End Function


    ''' <summary>
    ''' Anmeldung starten
    ''' </summary>
    Public Function LoginStart() As Object
        ' Licence types 2 and 4 set LoggedIn before the login check.
        Dim LvZ As New Lizenz
        Select Case LvZ.LizenzTyp()
            Case 2, 4
                LoggedIn = True
        End Select
        ' A successful auto-login skips the dialog. Otherwise LoginClose is cleared, LoginForm is
        ' shown modally, and Loginflag decides between Anmelden and Abmelden. A failed dialog
        ' therefore leads through Abmelden back here.
        Dim AutoLogin As Boolean = AutoLogInCheck()
        If AutoLogin = False Then
            LoginClose = False
            Dim LF As New LoginForm
            LF.ShowDialog()
            If Loginflag Then
                Anmelden()
            Else
                Abmelden()
            End If
        Else
            Loginflag = True
            Anmelden()
        End If
    End Function


    ''' <summary>
    ''' Benutzer abmelden
    ''' </summary>
    Public Function Abmelden() As Object
        ' Logout stops mail polling, closes all MDI children and the navigation and overview
        ' forms, and returns the menus to their startup state.
        tEmail.Enabled = False
        tEmail.Stop()
        LoggedIn = False
        Me.ToolStripPhoner.Visible = False
        For Each frm As Form In Me.MdiChildren
            frm.Close()
        Next
        Me.BenutzerAbmeldenToolStripMenuItem.Text = "Benutzer anmelden"
        My.Forms.Navigation.Close()
        My.Forms.Übersicht.Close()
        Me.EditMenu.Enabled = False
        Me.ViewMenu.Enabled = False
        Me.ToolsMenu.Enabled = False
        Me.WindowsMenu.Enabled = False
        Me.ExtrasToolStripMenuItem.Enabled = False
        Me.MandantVerwaltenToolStripMenuItem.Visible = False
        Me.MeinPasswortÄndernToolStripMenuItem.Visible = False
        Me.DatenbankkonfigurationToolStripMenuItem.Visible = False
        Me.ToolStripPhoner.Visible = False
        Me.ToolStripStatusLabel6.Text = String.Empty
        Me.ToolStripSeparator13.Visible = False
        Me.ToolStrip_Navigation.Visible = False
        ' Clears LogInFlag for every user, so the next start finds no auto-login row. If the
        ' update fails, the message is shown and the function returns without restarting the
        ' login.
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "update EquusUser set LogInFlag = 'N';"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        Finally
            conn.Close()
        End Try
        ' With LoginClose set, for example after an expired user, the flag is reset and the
        ' children are closed again. Otherwise the login starts over, which closes the LoginStart
        ' and Abmelden loop.
        If LoginClose Then
            LoginClose = False
            For Each frm As Form In Me.MdiChildren
                frm.Close()
            Next
        Else
            LoginStart()
        End If
    End Function


End Class
