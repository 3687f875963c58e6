Partial Public Class MDI
    Inherits System.Windows.Forms.Form

#Region "Definitionen"
    
#End Region

    ''' <summary>
    ''' A new instance is not created here, so repeated clicks show the same form rather than
    ''' opening a second document tab; the other navigation handlers below work the same way.
    ''' </summary>
    Private Sub UngebuchteRechungenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_ungebuchte_Rechnung.Click
        Rechnungen_ungebucht.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub OffeneRechnungenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_offene_Rechnung.Click
        Rechnungen_offen.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub


    Private Sub RechnungsjournalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Rechnungsjournal.Click
        Rechnungen_Journal.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub KassenbuchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Kassenbuch.Click
        Kassenbuch.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub NeueRechnungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Neue_Rechnung.Click
        ' Unlike the other handlers, each click creates a new document, so several new invoices
        ' can be open side by side. NeueRechnung is called before Show, so the form is already set
        ' up for a new invoice when it becomes visible.
        Dim Beleg As New Rechnung_Beleg
        Beleg.NeueRechnung()
        Beleg.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub OffenePostenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_offene_Posten.Click
        Posten.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub PostenjournalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Postenjournal.Click
        Posten_Journal.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub ArtikellisteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Artikelliste.Click
        Artikel_Liste.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    ''' <summary>
    ''' Automatische Posten (Tabelle Posten_Auto) legt Posten_neu mit "Automatische Postenbuchung" an
    ''' </summary>
    Private Sub AutomPostenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Nav_Autom_Posten.Click
        ' The dialog's own connection objects are created before its two combo boxes are bound,
        ' and the automatic-posting box is ticked before ShowDialog, so it is already checked when
        ' the modal dialog appears.
        Dim NeuerPosten As New Posten_neu
        NeuerPosten.DBconnect()
        NeuerPosten.BindCombo_MWST()
        NeuerPosten.BindCombo_Kontakte()
        NeuerPosten.CheckBox_Auto_Posten.Checked = True
        NeuerPosten.ShowDialog()
    End Sub

    Private Sub ToolStripButton_Nav_WV_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Nav_Wiedervorlage.Click
        Wiedervorlage.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub ToolStripButton_Nav_Kontakte_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Nav_Kontakte.Click
        KontaktListe.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub ToolStripButton_Nav_Benutzer_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Nav_Benutzerverwaltung.Click
        EquusUser.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    ''' <summary>
    ''' Licence types 0 and 16 open the SQLite dialog; 1, 2, 17 and 18 open the MSSQL dialog; 3, 4,
    ''' 19 and 20 open the MySQL dialog. This grouping matches DBconnectCheck.
    ''' </summary>
    Private Sub Button_Datenbank_konfiguration_Click(sender As Object, e As EventArgs) Handles Button_Datenbank_konfiguration.Click
        Dim l As New Lizenz
        Select Case l.LizenzTyp
            Case 0
                DB_Konfiguration_SQLite.ShowDialog()
            Case 1
                DB_Konfiguration_MSSQL_Server.ShowDialog()
            Case 3
                DB_Konfiguration_MYSQL.ShowDialog()
            Case 16
                DB_Konfiguration_SQLite.ShowDialog()
            Case 17
                DB_Konfiguration_MSSQL_Server.ShowDialog()
            Case 19
                DB_Konfiguration_MYSQL.ShowDialog()
            Case 2
                DB_Konfiguration_MSSQL_Server.ShowDialog()
            Case 4
                DB_Konfiguration_MYSQL.ShowDialog()
            Case 18
                DB_Konfiguration_MSSQL_Server.ShowDialog()
            Case 20
                DB_Konfiguration_MYSQL.ShowDialog()
        End Select
        ' The restart happens after whichever dialog was closed, and also when the licence type
        ' matched no case.
        Application.Restart()
    End Sub
#Region "Plugin Management"
    Private Sub PluginsToolStripMenu_plugins_DropDownOpening(sender As Object, e As EventArgs) Handles PluginsToolStripMenu_plugins.DropDownOpening
        ' Get the menu items from the plugin manager and add it to the 
        ' menu item
        Dim itemList As Generic.List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(1)
        ' The drop-down is rebuilt each time it opens. Clear keeps items from piling up when the
        ' menu is opened repeatedly.
        PluginsToolStripMenu_plugins.DropDownItems.Clear()
        PluginsToolStripMenu_plugins.DropDownItems.AddRange(itemList.ToArray())
    End Sub

    Private Sub PlugInManagerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlugInManagerToolStripMenuItem.Click
        ' ShowDialog does not dispose the form when it closes, so the explicit Dispose after it
        ' releases the form.
        Dim f As New ManagePluginForm()
        f.ShowPlugins()
        ' We can use ShowDialog here, but in order to make sure 
        ' other plugins can run, Show is an alternative.
        f.ShowDialog()
        'Once finished, dispose the plugin manager form
        f.Dispose()
    End Sub
#End Region
#Region "Automatische Buchung"


    ''' <summary>
    ''' Turns due rows of Posten_Auto into Posten rows in two phases. First every due row is read
    ''' and its SQL statements are queued in Schreibfeld. Then the reading connection is closed and
    ''' the queue is executed over conn2.
    ''' </summary>
    Public Function Auto_Posten_Buchung()

        ' Replaces the shared conn, cmd, reader, conn2 and cmd2 objects and DatenbankString before
        ' both phases use them.
        DBconnect()
        MessageBox.Show("", "Auto_Posten_Buchung MDI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Dim stop_do = True
        Dim Buchung_freigabe As String
        Dim Postentext As String
        Dim check As Integer
        Dim Bruttobetrag_SK As String
        Dim Menge_SK As String
        Dim ME_SK As String
        Dim SKNR_SK As String
        Dim Bruttoeinzel_SK As String
        Dim Nettobetrag_SK As String
        Dim Nettoeinzel_SK As String
        Dim Rabatt_Flag_SK As String
        Dim RBBrutto_gesamt_SK As String
        Dim RBNetto_gesamt_SK As String
        Dim Kostenstelle As String
        Dim Mandant As String
        Dim ID_Pferd As Integer
        Dim ID_PA As Integer
        Dim date_check As Date
        Dim day_SK As Integer
        Dim month_SK As Integer
        Dim year_SK As Integer
        Dim MWST_SK As Integer
        Dim Zahlart_SK As Integer
        Dim Buchungsart_SK As Integer
        Dim ID_Kontakt_SK As Integer
        Dim ID_Artikel_SK As Integer
        Dim Rabattsatz_SK As String

        ' A template is due when all three hold: its last check is before today, its end date is
        ' today or later, and its start date is today or earlier. The three values are
        ' GetTimestamp strings inside quotes, so the database compares them as text.
        Dim SQL As String = "SELECT * FROM Posten_Auto " & _
                                "where (LastCheckUNIXDatum <'" & GetTimestamp(Date.Today.ToShortDateString) & "' and EndetUNIXDatum >= '" & GetTimestamp(Date.Today.ToShortDateString) & "')" & _
                                "and UNIXDatum <='" & GetTimestamp(Date.Today.ToShortDateString) & "';"

        'Nicht die aktuelle Posten_Summe Neuberechnen. Könnte ja sein das die Time_Regulation läuft oder so
        'Statt dessen den Betrag des Postens auslesen

        Try

            conn.ConnectionString = DatenbankString

            cmd.Connection = conn
            cmd.CommandText = SQL
            conn.Open()
            Dim Schreibcounter As Integer = 0
            Dim Schreibcounter_Kopie As Integer = 0
            Dim Schreibfeld(9999) As String
            ' After the first pass stop_do is always False. HasRows is False when nothing matched;
            ' otherwise it is set False after each row. The loop body therefore runs once.
            While stop_do = True
                reader = cmd.ExecuteReader()

                stop_do = reader.HasRows
                If stop_do = True Then
                    While reader.Read()
                        ' These columns have no fallback. If one of them fails to read, control
                        ' jumps to the outer Catch before any queued statement is written, so
                        ' nothing from this run is stored.
                        ID_PA = reader("ID_PA")
                        Buchung_freigabe = "J"
                        date_check = reader("LastCheckDatum")
                        ' The walk starts the day after the last check. With LastCheckDatum on the
                        ' 10th and today the 13th, the days visited are the 11th, 12th and 13th.
                        date_check = date_check.AddDays(1)
                        day_SK = reader("Tag")
                        month_SK = reader("Monat")
                        Buchungsart_SK = reader("Buchungsart")
                        Menge_SK = reader("Menge")
                        Postentext = reader("Postentext")
                        MWST_SK = reader("MWST")
                        Bruttobetrag_SK = reader("Bruttobetrag")
                        ID_Kontakt_SK = reader("ID_Kontakt")
                        ID_Artikel_SK = reader("ID_Artikel")
                        Zahlart_SK = reader("Zahlart")
                        ME_SK = reader("ME")
                        ID_Pferd = reader("ID_Pferd")
                        SKNR_SK = reader("SKNR")

                        ' Each optional column is read in its own Try. If the read throws, for
                        ' example on a missing column or a NULL that cannot become a String, a
                        ' default is used: "0" for amounts and rates, " " for Kostenstelle, "1"
                        ' for the client.
                        Try
                            Bruttoeinzel_SK = reader("Bruttoeinzel")
                        Catch ex As Exception
                            Bruttoeinzel_SK = "0"
                        End Try

                        Try
                            Nettobetrag_SK = reader("Nettobetrag")
                        Catch ex As Exception
                            Nettobetrag_SK = "0"
                        End Try

                        Try
                            Nettoeinzel_SK = reader("Nettoeinzel")
                        Catch ex As Exception
                            Nettoeinzel_SK = "0"
                        End Try

                        Try
                            Rabatt_Flag_SK = reader("")
                        Catch ex As Exception
                            Rabatt_Flag_SK = "B"
                        End Try

                        Try
                            RBNetto_gesamt_SK = reader("RBNetto_gesamt")
                        Catch ex As Exception
                            RBNetto_gesamt_SK = "0"
                        End Try

                        Try
                            RBBrutto_gesamt_SK = reader("RBBrutto_gesamt")
                        Catch ex As Exception
                            RBBrutto_gesamt_SK = "0"
                        End Try

                        Try
                            Rabattsatz_SK = reader("Rabattsatz")
                        Catch ex As Exception
                            Rabattsatz_SK = "0"
                        End Try

                        Try
                            Kostenstelle = reader("Kostenstelle")
                        Catch ex As Exception
                            Kostenstelle = " "
                        End Try

                        Try
                            Mandant = reader("ID_Mandant")
                        Catch ex As Exception
                            Mandant = "1"
                        End Try

                        ' Each day adds at most two statements, an insert and an update. The
                        ' growth check before them keeps room for both.
                        While date_check <= Date.Today
                            ' Schreibfeld starts with 10000 slots (0 to 9999). When Schreibcounter
                            ' reaches 9999, 9999 + 2 > 10000, so the array is resized with upper
                            ' bound 20000 and the queued statements are kept.
                            If Schreibcounter + 2 > Schreibfeld.Length Then ReDim Preserve Schreibfeld(Schreibfeld.Length * 2)

                            ' A posting is created only on the day of the month that matches Tag.
                            ' With Tag = 12 and the walk above, only the 12th produces an insert;
                            ' the 11th and 13th only queue the update.
                            If day_SK = date_check.Day Then

                                ' The posting copies the template's values, with Berechnen "J",
                                ' Postentyp '4', Status, Mahnstufe and ID '0', and Datum and
                                ' UNIXDatum taken from the matching day. The text gets two spaces
                                ' plus month/year appended. Single quotes are doubled only in
                                ' Kostenstelle, ME, SKNR and Postentext.
                                Dim SQL_SK As String = "insert into Posten(ID_Pferd,ID_Mandant,Berechnen,Kostenstelle,Rabattsatz,Bruttoeinzel,Nettobetrag,Nettoeinzel,RBBrutto_gesamt,RBNetto_gesamt,Rabatt_Flag,ID_Artikel,ME,SKNR,Datum,UNIXDatum,Postentyp,Buchungsart,Status,Mahnstufe,Postentext,Menge,MWST,Bruttobetrag,Zahlart,ID_Kontakt,ID,Last_Change,EquusUser) " & _
                              "values('" & ID_Pferd & "','" & Mandant & "','" & Buchung_freigabe & "','" & Replace(Kostenstelle, "'", "''") & "','" & Rabattsatz_SK & "','" & Bruttoeinzel_SK & "','" & Nettobetrag_SK & "','" & Nettoeinzel_SK & "','" & RBBrutto_gesamt_SK & "','" & RBNetto_gesamt_SK & "','" & Rabatt_Flag_SK & "','" & ID_Artikel_SK & "','" & Replace(ME_SK, "'", "''") & "','" & Replace(SKNR_SK, "'", "''") & "','" & date_check.ToShortDateString & "','" & GetTimestamp(date_check.ToShortDateString) & "', '4', '" & Buchungsart_SK & "', '0', '0', '" & Replace(Postentext, "'", "''") & "  " & date_check.Month & "/" & date_check.Year & "', '" & Menge_SK & "', '" & MWST_SK & "', '" & Bruttobetrag_SK & "', '" & Zahlart_SK & "', '" & ID_Kontakt_SK & "', '0', '" & Date.Now.ToString & "', '" & Benutzer_ID & "');"

                                Schreibfeld(Schreibcounter) = SQL_SK
                                Schreibcounter = Schreibcounter + 1
                                ' The last-check fields are set to today, not to date_check, so
                                ' the next run starts from tomorrow whichever day matched.
                                Dim SQL_LastUpdate As String = "update Posten_Auto set LastCheckDatum = '" & Date.Now.ToShortDateString & "', LastCheckUNIXDatum = '" & GetTimestamp(Date.Now.ToShortDateString) & "' WHERE ID_PA = '" & ID_PA & "' ;"


                                ' The update is queued directly after its insert, so both run in
                                ' that order in the write phase.
                                Schreibfeld(Schreibcounter) = SQL_LastUpdate
                                Schreibcounter = Schreibcounter + 1

                            Else

                                ' A non-matching day still queues the same update, so every day
                                ' walked leaves one update in the queue.
                                Dim SQL_LastUpdate As String = "update Posten_Auto set LastCheckDatum = '" & Date.Now.ToShortDateString & "', LastCheckUNIXDatum = '" & GetTimestamp(Date.Now.ToShortDateString) & "' WHERE ID_PA = '" & ID_PA & "' ;"

                                Schreibfeld(Schreibcounter) = SQL_LastUpdate
                                Schreibcounter = Schreibcounter + 1
                            End If


                            date_check = date_check.AddDays(1)


                        End While

                        stop_do = False

                    End While
                    reader.Close()
                Else 'Keine Felder Zurückgekommen
                    reader.Close()

                End If
            End While

            ' Reading is finished before the write phase opens conn2.
            conn.close()

            reader.Close()

            'Die Schreibsache

            Try

                conn2.ConnectionString = DatenbankString

                cmd2.Connection = conn2

                conn2.Open()

                ' Statements run in queue order. At the first failure the Catch ends the loop.
                ' Statements already executed stay written, and the rest of the queue is not run.
                While Schreibcounter_Kopie < Schreibcounter
                    cmd2.CommandText = Schreibfeld(Schreibcounter_Kopie)

                    cmd2.ExecuteNonQuery()

                    Schreibcounter_Kopie = Schreibcounter_Kopie + 1


                End While
            Catch ex As Exception 'Fehler bei Schreiben von Posten
                MessageBox.Show(ex.Message, "Fehler: Auto_Posten_Buchung Schreiben Posten - " & ID_PA, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Finally
                conn2.Close()
            End Try

        Catch ex As Exception 'Fehler bei Posten Auto Buchungen

            ' Postentext and ID_PA hold the values of the last row read when the error occurred.
            MessageBox.Show(ex.Message & " bei Posten: " & Postentext, "Fehler: Auto_Posten_Buchung - " & ID_PA, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            reader.Close()

        Finally

            conn.Close()

        End Try

    End Function
#End Region

End Class

''' <summary>
''' Colour table for the ToolStripProfessionalRenderer that MDI_Load installs. Gradients come from
''' system caption colours, so they follow the Windows colour scheme. Tool strips fade from the
''' active caption colour to the inactive one, while menu strips use the inactive colour at both
''' ends and so appear flat.
''' </summary>
Friend Class CustomProfessionalColors
    Inherits ProfessionalColorTable


    Public Overrides ReadOnly Property ToolStripGradientBegin() As Color

        Get

            Return SystemColors.GradientActiveCaption

        End Get

    End Property


    Public Overrides ReadOnly Property ToolStripGradientMiddle() As Color

        Get

            Return SystemColors.GradientActiveCaption

        End Get

    End Property


    Public Overrides ReadOnly Property ToolStripGradientEnd() As Color

        Get

            Return SystemColors.GradientInactiveCaption

        End Get

    End Property

    Public Overrides ReadOnly Property MenuStripGradientBegin() As Color

        Get

            Return SystemColors.GradientInactiveCaption

        End Get

    End Property

    Public Overrides ReadOnly Property MenuStripGradientEnd() As Color

        Get

            Return SystemColors.GradientInactiveCaption


        End Get

    End Property

End Class

''' <summary>
''' Holds a time span with its text and a colour. Only the colour's channels are stored, not the
''' Color value itself; Color.FromArgb(A, R, G, B) rebuilds it.
''' </summary>
Public Class ItemInfo

    Public StartTime As Date
    Public EndTime As Date
    Public Text As String
    Public A, R, G, B As Integer
    Private pattern As Drawing2D.HatchStyle
    Private patternColor As Color
    ''' <summary>
    ''' Leaves every field at its default: both dates at Date.MinValue, Text Nothing and all
    ''' channels 0.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal startTime__1 As Date, ByVal endTime__2 As Date, ByVal text__3 As String, ByVal color As Color)

        Me.StartTime = startTime__1

        Me.EndTime = endTime__2

        Me.Text = text__3

        ' Each channel is copied as a byte value from 0 to 255, so a colour passed in can be
        ' rebuilt exactly from the four fields.
        Me.A = color.A

        Me.R = color.R

        Me.G = color.G

        Me.B = color.B

    End Sub

End Class
