' The partial MDI form prepares the main window after a login and loads one Mandant's settings
' from the database into shared fields. Anmelden closes open child windows and enables the menus.
' It starts the email timer and may set up the Phoner telephony plugin. It then shows or hides
' each navigation item from one position of RechteString, loads window settings, shows the
' overview and calendars, and starts the background email worker. LadeMandantVariablen reads one
' Mandant row through the shared conn, cmd and reader objects and also sets the tEmail interval
' from that row.
Imports Phoner
Imports CRM.ModulRechnung
Imports System.Security.Permissions
Imports MySql.Data
Imports PluginShared
Imports System.Runtime.InteropServices
Imports System.Data.SQLite

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared as a Function with no return statement, so callers get Nothing; all of its effect
    ''' is on the form's menus, timers, child windows and shared state.
    ''' </summary>
    Public Function Anmelden()

        Dim Child As System.Windows.Forms.Form


        ' MdiChildren returns an array of the open children, so closing each one inside the loop
        ' does not disturb the iteration.
        For Each Child In Me.MdiChildren
            Child.Close()
        Next

        BenutzerAbmeldenToolStripMenuItem.Text = "Benutzer abmelden"

        ' The visibility set here for the Mandant and database configuration items is provisional,
        ' because positions 72 and 116 of RechteString set it again further down.
        EditMenu.Enabled = True
        ViewMenu.Enabled = True
        ToolsMenu.Enabled = True
        WindowsMenu.Enabled = True
        ExtrasToolStripMenuItem.Enabled = True
        MandantVerwaltenToolStripMenuItem.Visible = True
        MeinPasswortÄndernToolStripMenuItem.Visible = True
        DatenbankkonfigurationToolStripMenuItem.Visible = True
        ToolStripSeparator13.Visible = True
        ToolStrip_Navigation.Visible = True

        'tEmail status prüfen 
        tEmail.Enabled = True
        ' The timer starts with whatever Interval it has at this point; LadeMandantVariablen sets
        ' that Interval from the Mandant's Email_Intervall.
        tEmail.Start()

        LoggedIn = True

        ' Telephony is set up only when plugin 901 is available; if the plugin is missing,
        ' ToolStripPhoner keeps its current visibility.
        If PluginManager.Instance.Is_Plugin_availlable(901) Then
            If IsPhoner.PhonerExists Then

                ' When the CPhoner constructor throws, the message is shown, but the following
                ' lines still run, so the phone toolbar and the Kontakt phone buttons are enabled
                ' either way.
                Try
                    myPhoner = New CPhoner
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                ToolStripLabel_Telefon_Name.Tag = 0
                ToolStripPhoner.Visible = True
                Kontakt.Butt_Kontakt_Telefon.Enabled = True
                Kontakt.Button_Telefon2.Enabled = True
            Else
                ToolStripPhoner.Visible = False
            End If
        End If

        'Toolstripbuttons enablen
        If RechteString(0) = "N" Then
            ' Each rights check hides its item only when that position of RechteString is exactly
            ' "N"; any other value shows it. The positions are not in menu order (for example 87
            ' sits between 14 and 15), and no check depends on another.
            ToolStripButton_Nav_Kontakte.Visible = False
        Else
            ToolStripButton_Nav_Kontakte.Visible = True
        End If

        If RechteString(1) = "N" Then
            ToolStripButton_Nav_Kalender.Visible = False
        Else
            ToolStripButton_Nav_Kalender.Visible = True
        End If

        If RechteString(2) = "N" Then
            ToolStripButton_Nav_DMS.Visible = False
        Else
            ToolStripButton_Nav_DMS.Visible = True
        End If

        If RechteString(3) = "N" Then
            ToolStripButton_Nav_Email.Visible = False
        Else
            ToolStripButton_Nav_Email.Visible = True
        End If

        If RechteString(4) = "N" Then
            ToolStripSplitButton_Nav_Pferdeverwaltung.Visible = False
        Else
            ToolStripSplitButton_Nav_Pferdeverwaltung.Visible = True
        End If

        If RechteString(5) = "N" Then
            ' Position 4 controls the split button, and positions 5 to 9 each control one menu
            ' item, so an item can be allowed while its button is hidden.
            ToolStripMenuItem_Nav_Pferde.Visible = False
        Else
            ToolStripMenuItem_Nav_Pferde.Visible = True
        End If

        If RechteString(6) = "N" Then
            ToolStripMenuItem_Nav_Boxen.Visible = False
        Else
            ToolStripMenuItem_Nav_Boxen.Visible = True
        End If

        If RechteString(7) = "N" Then
            ToolStripMenuItem_Nav_Belegung.Visible = False
        Else
            ToolStripMenuItem_Nav_Belegung.Visible = True
        End If

        If RechteString(8) = "N" Then
            ToolStripMenuItem_Nav_Gastboxen.Visible = False
        Else
            ToolStripMenuItem_Nav_Gastboxen.Visible = True
        End If

        If RechteString(9) = "N" Then
            ToolStripMenuItem_Nav_Medikation.Visible = False
        Else
            ToolStripMenuItem_Nav_Medikation.Visible = True
        End If
        'Verleihpferde
        If RechteString(999) = "N" Then
            ' Reading index 999 requires RechteString to hold at least 1000 entries; with fewer,
            ' this check throws and nothing after it in Anmelden runs, including the overview and
            ' the email worker.
            ToolStripMenuItem_Nav_Verleihpferde.Visible = False
        Else
            ToolStripMenuItem_Nav_Verleihpferde.Visible = True
        End If
        'Stallplan
        If RechteString(119) = "N" Then
            ' Stallplan uses position 119 even though it is grouped with the Pferdeverwaltung
            ' items from positions 5 to 9.
            ToolStripMenuItem_Nav_Stallplan.Visible = False
        Else
            ToolStripMenuItem_Nav_Stallplan.Visible = True
        End If

        'Reitstundenbuchungen
        If RechteString(10) = "N" Then
            ' Reitstunden uses positions 10 to 12, while Berittausbildung below uses 109.
            ToolStripSplitButton_Nav_Reitstunden.Visible = False
        Else
            ToolStripSplitButton_Nav_Reitstunden.Visible = True
        End If

        If RechteString(11) = "N" Then
            ToolStripMenuItem_Reitstunden.Visible = False
        Else
            ToolStripMenuItem_Reitstunden.Visible = True
        End If

        If RechteString(12) = "N" Then
            ToolStripMenuItem_Reitkarten.Visible = False
        Else
            ToolStripMenuItem_Reitkarten.Visible = True
        End If
        'Berittausbildung
        If RechteString(109) = "N" Then
            BerittausbildungToolStripMenuItem.Visible = False
        Else
            BerittausbildungToolStripMenuItem.Visible = True
        End If

        'Finanzen
        If RechteString(13) = "N" Then
            ToolStripSplitButton_Nav_Finanzen.Visible = False
        Else
            ToolStripSplitButton_Nav_Finanzen.Visible = True
        End If

        If RechteString(14) = "N" Then
            ToolStripMenuItem_Nav_offene_Posten.Visible = False
        Else
            ToolStripMenuItem_Nav_offene_Posten.Visible = True
        End If
        If RechteString(87) = "N" Then
            ' New invoices use position 87, separate from the open items at position 14.
            ToolStripMenuItem_Nav_Neue_Rechnung.Visible = False
        Else
            ToolStripMenuItem_Nav_Neue_Rechnung.Visible = True
        End If

        If RechteString(15) = "N" Then
            ToolStripMenuItem_Nav_Postenjournal.Visible = False
        Else
            ToolStripMenuItem_Nav_Postenjournal.Visible = True
        End If

        If RechteString(16) = "N" Then
            ToolStripMenuItem_Nav_Autom_Posten.Visible = False
        Else
            ToolStripMenuItem_Nav_Autom_Posten.Visible = True
        End If

        If RechteString(106) = "N" Then
            ToolStripMenuItem_Nav_Artikelliste.Visible = False
        Else
            ToolStripMenuItem_Nav_Artikelliste.Visible = True
        End If

        If RechteString(89) = "N" Then
            ToolStripMenuItem_Nav_offene_Rechnung.Visible = False
        Else
            ToolStripMenuItem_Nav_offene_Rechnung.Visible = True
        End If

        If RechteString(88) = "N" Then
            ToolStripMenuItem_Nav_ungebuchte_Rechnung.Visible = False
        Else
            ToolStripMenuItem_Nav_ungebuchte_Rechnung.Visible = True
        End If

        If RechteString(90) = "N" Then
            ToolStripMenuItem_Nav_Rechnungsjournal.Visible = False
        Else
            ToolStripMenuItem_Nav_Rechnungsjournal.Visible = True
        End If

        If RechteString(107) = "N" Then
            ToolStripMenuItem_Nav_Kassenbuch.Visible = False
        Else
            ToolStripMenuItem_Nav_Kassenbuch.Visible = True
        End If


        If RechteString(111) = "N" Then
            ToolStripButton_Nav_Wiedervorlage.Visible = False
        Else
            ToolStripButton_Nav_Wiedervorlage.Visible = True
        End If

        If RechteString(108) = "N" Then
            ToolStripButton_Nav_Benutzerverwaltung.Visible = False
        Else
            ToolStripButton_Nav_Benutzerverwaltung.Visible = True
        End If

        If RechteString(36) = "N" Then
            EmailKontenToolStripMenuItem.Visible = False
        Else
            EmailKontenToolStripMenuItem.Visible = True
        End If

        If RechteString(37) = "N" Then
            EmailSignaturenToolStripMenuItem.Visible = False
        Else
            EmailSignaturenToolStripMenuItem.Visible = True
        End If

        If RechteString(72) = "N" Then
            ' This replaces the unconditional Visible = True set at the top of the method, so the
            ' rights string decides the final state.
            MandantVerwaltenToolStripMenuItem.Visible = False
        Else
            MandantVerwaltenToolStripMenuItem.Visible = True
        End If

        If RechteString(116) = "N" Then
            DatenbankkonfigurationToolStripMenuItem.Visible = False
        Else
            DatenbankkonfigurationToolStripMenuItem.Visible = True
        End If

        If RechteString(110) = "N" Then
            ' One position, 110, controls both scanner items together.
            ScanControlToolStripMenuItem.Visible = False
            ScannereinstellungToolStripMenuItem.Visible = False
        Else
            ScanControlToolStripMenuItem.Visible = True
            ScannereinstellungToolStripMenuItem.Visible = True
        End If

        If RechteString(117) = "N" Then
            FenstereinstellungenSpeichernToolStripMenuItem1.Visible = False
        Else
            FenstereinstellungenSpeichernToolStripMenuItem1.Visible = True
        End If

        If RechteString(112) = "N" Then
            PlugInManagerToolStripMenuItem.Visible = False
        Else
            PlugInManagerToolStripMenuItem.Visible = True
        End If

        ' Called only after every rights-based visibility has been set.
        Fenstereinstellungen_laden()

        Übersicht.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
        ' Both calendar views are loaded on each login, right after the overview document is shown
        ' in the dock panel.
        Kalender.Lade_Termine(Kalender.Calendar_View)
        Kalender_neu.LadeWochentageListe(Kalender_neu.ChooseDisplay)

        Try
            ' RunWorkerAsync throws when the worker is still busy; the empty Catch ignores that,
            ' so a login during a running email fetch just skips starting a new one.
            bgw_email.RunWorkerAsync()
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Declared as a Function but returns Nothing; its results are the shared Mandant fields and
    ''' the tEmail interval.
    ''' </summary>
    Public Function LadeMandantVariablen(ByVal Mandant_ID As Integer)

        'Variable für Menu Optionen

        DBconnect()
        ' DBconnect runs first, then the shared connection gets DatenbankString and is attached to
        ' the shared command.
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            ' cmd is shared, so leftover parameters from earlier queries are removed before
            ' @ID_Mandant is added.
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT * FROM Mandant where ID_Mandant = @ID_Mandant;"
            cmd.Parameters.AddWithValue("@ID_Mandant", Mandant_ID)
            reader = cmd.ExecuteReader()
            ' Read is called before HasRows is checked; if no row matches Mandant_ID, no field is
            ' assigned and all keep their previous values.
            reader.Read()
            If reader.HasRows Then

                ' An exception in any of these assignments jumps to the outer Catch, so the fields
                ' after the failing one keep their earlier values.
                Firma = reader("Firma")
                Name1 = reader("Name1")
                Name2 = reader("Name2")
                Strasse = reader("Strasse")
                PLZ = reader("PLZ")
                Ort = reader("Ort")
                Telefon = reader("Telefon")
                Fax = reader("Fax")
                Handy = reader("Handy")
                Emails = reader("Email")
                StNr = reader("StNr")
                UsID = reader("UsID")
                Bank = reader("Bank")
                BLZ = reader("BLZ")
                KontoNr = reader("Konto")
                SWIFT = reader("SWIFT")
                IBAN = reader("IBAN")
                Absender = reader("Absender")
                RegNr = reader("RegNr")
                Internet = reader("Internet")
                Einstellervertrag = reader("einstellervertrag")
                Onlineupdate = reader("Onlineupdate")
                Blanko_Print_Header = reader("BlankoHeader")
                Blanko_Print_Footer = reader("BlankoFooter")

                Email_Intervall = reader("Email_Intervall")

                ' Email_Intervall is in minutes and Interval in milliseconds: 5 gives 5 × 60000 =
                ' 300000. A value below 1 makes the Windows Forms timer reject the Interval and
                ' sends control to the outer Catch.
                tEmail.Interval = Email_Intervall * 60000
                Posten_faellig = reader("Posten_Faellig")

                MWST_RK = reader("MWST_RK")
                MWST_RS = reader("MWST_RS")
                HIT = reader("HIT")
                Skonto_Satz = reader("Skonto_Satz")
                Skonto_Tage = reader("Skonto_Tage")
                Netto_Tage = reader("Netto_Tage")
                SK_Reitstunde = reader("SK_Reitstunde")
                SK_Ausbildung = reader("SK_Ausbildung")

                ID_Aus = reader("ID_Aus")
                ID_Reit = reader("ID_Reit")
                Rech_Format = reader("Rech_Format")
                ' Both prices start at 0, so if the inner read fails they are still formatted
                ' below as zero.
                Dim temp_PreisRK As Double
                Dim temp_PreisRS As Double
                Try
                    temp_PreisRK = reader("Preis_RK")
                    temp_PreisRS = reader("Preis_RS")
                Catch ex As Exception
                    MessageBox.Show("Auslesen der Reitkarten-/Reitstundenpreise! " & ex.Message, "Fehler: Laden Mandantendaten 1 ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
                Try
                    ' With the format "#.#0", 12.5 becomes "12.50" and 0.5 becomes ".50"; the
                    ' leading # drops a zero before the decimal point, so 0 becomes ".00".
                    Preis_RK = temp_PreisRK.ToString("#.#0")
                    Preis_RS = temp_PreisRS.ToString("#.#0")
                Catch ex As Exception
                    MessageBox.Show("Konvertierung der Reitkarten-/Reitstundenpreise! " & ex.Message, "Fehler: Laden Mandantendaten 2 ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Else
            End If
            ' Closing the reader here keeps the shared reader from holding the connection open
            ' when the Finally block closes conn.
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Mandantendaten wurden nicht richtig geladen. ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs whether or not the read succeeded, leaving the shared command without
            ' parameters and the connection closed for the next caller.
            cmd.Parameters.Clear()
            conn.Close()
        End Try


    End Function
    Private Sub CreateBasicLayout()

    End Sub



End Class
