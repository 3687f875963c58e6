Imports System.Reflection
Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Das Übersichtsfenster und seine Listen hinter der Lizenzprüfung (die Testdatenbank setzt, was
''' eine gültige Lizenz setzt): der Administrator meldet sich mit LoginForm an, die Menüs von Ansicht
''' legen die Listen in das DockPanel der Übersicht; jede Liste zeigt, was fällig ist, und lässt aus,
''' was es nicht ist. Die Zeilen legen die Tests mit SQL an, weil auf diesem Stand kein Programmteil
''' sie speichert. Das Hauptfenster bleibt im Test unsichtbar (sein Start prüft die Lizenz); damit die
''' Übersicht und die Listen darin geladen werden, steht die Übersicht frei auf dem Bildschirm.
''' </summary>
Public Class UebersichtTests

    ''' <summary>
    ''' xUnit creates a new instance of the class for each Fact, so the shared test environment is
    ''' prepared again before every test.
    ''' </summary>
    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    ''' <summary>
    ''' Read once, when the type is first used. Every seeded date and every expected date in this
    ''' class derives from this one value, so rows and assertions agree on which day counts as
    ''' today.
    ''' </summary>
    Private Shared ReadOnly Heute As Date = Date.Today

    Private Shared ReadOnly Property Übersicht As CRM.Übersicht
        Get
            ' This is the My.Forms default instance. Once the form is disposed, the next access
            ' creates a fresh one, which the layout test depends on after logging out.
            Return CRM.My.MyProject.Forms.Übersicht
        End Get
    End Property

    ''' <summary>Die Datei, aus der die Übersicht beim Öffnen die Anordnung ihrer Listen lädt</summary>
    Private Shared ReadOnly Anordnung As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "DockPanel_Übersicht.config")

    ''' <summary>Meldet den Administrator (Benutzer 1) an und zeigt die Übersicht ohne gespeicherte Anordnung</summary>
    Private Shared Function Angemeldet() As CRM.MDI
        ' File.Delete does not throw if the file is missing. Removing the overview's saved layout
        ' makes every list open in its default dock state, which the Angedockt checks expect.
        IO.File.Delete(Anordnung)
        ' The main window is returned so that each test can hand it to Schliessen in its Finally
        ' block.
        Dim Hauptfenster As CRM.MDI = AnmeldungTests.Hauptfenster_nach_dem_Start()
        ' The login helper must return an empty string for admin/admin. Any other result fails the
        ' test before the overview is shown.
        Assert.Equal("", AnmeldungTests.Anmelden_als("admin", "admin"))
        ' Dialoge.Bedienen runs the action and returns the dialogs that appeared meanwhile. Empty
        ' means no message box popped up while the overview loaded.
        Assert.Empty(Dialoge.Bedienen(Sub() Übersicht.Show()))
        Return Hauptfenster
    End Function

    ''' <summary>
    ''' Teardown shared by every test, called from Finally so that a failing assertion still closes
    ''' the windows. The overview is closed first, then the main window through the login tests'
    ''' helper.
    ''' </summary>
    Private Shared Sub Schliessen(ByVal Hauptfenster As CRM.MDI)
        Übersicht.Close()
        AnmeldungTests.Schliessen(Hauptfenster)
    End Sub

    ''' <summary>Klickt einen Eintrag des Menüs Ansicht; keine Fehlermeldung darf sich öffnen</summary>
    Private Shared Sub Ansicht(ByVal Eintrag As ToolStripMenuItem)
        ' PerformClick runs the menu handler synchronously, so the list is already docked and
        ' filled when this returns.
        Assert.Empty(Dialoge.Bedienen(Sub() Eintrag.PerformClick()))
    End Sub

    ''' <summary>Legt eine Zeile an (Spalte, Wert, Spalte, Wert …) und gibt ihre ID zurück</summary>
    Private Shared Function Anlegen(ByVal Tabelle As String, ByVal ParamArray Werte() As Object) As Integer
        ' Werte alternates column name and value. Integer division counts the pairs: eight
        ' arguments give pairs 0 to 3, with names at even indexes and values at odd ones. With an
        ' odd count, the last name is dropped.
        Dim Paare = Enumerable.Range(0, Werte.Length \ 2)
        ' Only the table and column names are concatenated into the SQL; the values are passed in
        ' the same order as @p0, @p1 and so on. For example, Anlegen("Boxen", "Bezeichnung", "Box
        ' 1") runs "INSERT INTO Boxen (Bezeichnung) VALUES (@p0); SELECT last_insert_rowid();".
        ' The trailing SELECT returns the new row's ID, which CInt converts for the caller.
        Return CInt(SQL("INSERT INTO " & Tabelle & " (" & String.Join(",", Paare.Select(Function(i) Werte(2 * i))) & ") VALUES (" &
                        String.Join(",", Paare.Select(Function(i) "@p" & i)) & "); SELECT last_insert_rowid();", Paare.Select(Function(i) Werte(2 * i + 1)).ToArray()))
    End Function

    Private Shared Function Zeitstempel(ByVal Tag As Date) As String
        ' Tag.Date drops the time of day, so every stamp is for midnight. Appointments, box stays
        ' and mails on the same day therefore get identical stamps.
        Return CStr(CRM.Funktionen.GetTimestamp(Tag.Date))
    End Function

    ''' <summary>Ein eintägiger Termin, wie die Terminfenster ihn speichern</summary>
    Private Shared Function Termin(ByVal Terminart As Integer, ByVal Status As Integer, ByVal Tag As Date, ByVal Betreff As String,
                                   Optional ByVal Benutzer As String = "1", Optional ByVal Zeit As String = "10:00") As Integer
        ' Start and end fall on the same day. ZeitEnde is one hour after Zeit: "17:00" becomes
        ' "18:00", which the riding-lesson test expects as "17:00 - 18:00". Both UNIX stamps are
        ' midnight of the day. EquusUser defaults to "1", the admin whom Angemeldet logs in.
        Return Anlegen("Termine", "Terminart", CStr(Terminart), "Status", CStr(Status), "Datum", Tag.ToShortDateString, "Zeit", Zeit,
                       "DatumEnde", Tag.ToShortDateString, "ZeitEnde", TimeSpan.Parse(Zeit).Add(TimeSpan.FromHours(1)).ToString("hh\:mm"), "UNIXTime", Zeitstempel(Tag), "UNIXTimeEnde", Zeitstempel(Tag),
                       "Betreff", Betreff, "EquusUser", Benutzer)
    End Function

    ''' <summary>Ein Pferd (Kontakt mit Status 2); Geschlecht in Strasse, trächtig in Email_3</summary>
    Private Shared Function Pferd(ByVal Name As String, Optional ByVal Geschlecht As String = "2", Optional ByVal Trächtig As String = "N") As Integer
        ' Firma1 receives "DE 1234 " plus the name, which the pregnant-mares test reads back as
        ' the Lebensnummer column. By default the horse has sex "2" and is not pregnant ("N").
        Return Anlegen("Kontakt", "Status", "2", "Namen", Name, "Firma1", "DE 1234 " & Name, "Strasse", Geschlecht, "Email_3", Trächtig)
    End Function

    Private Shared Sub Zuweisen(ByVal ID_Termine As Integer, ByVal ID_Kontakt As Integer)
        ' The link row in Kontakt_Termine is what ties an appointment to a horse. The horse lists
        ' find the Pferd column through it, so an appointment created without Zuweisen has no
        ' horse.
        Anlegen("Kontakt_Termine", "ID_Termine", ID_Termine, "ID_Kontakt", ID_Kontakt)
    End Sub

    Private Shared Function Spalte(ByVal Liste As DataGridView, ByVal Name As String) As String()
        ' Values are read row by row in display order. Convert.ToString turns Nothing and DBNull
        ' into "", so an empty cell compares equal to "".
        Return Liste.Rows.Cast(Of DataGridViewRow).Select(Function(Zeile) Convert.ToString(Zeile.Cells(Name).Value)).ToArray()
    End Function

    Private Shared Function Rot(ByVal Liste As DataGridView) As Boolean()
        ' Color equality also compares the colour's name. Only rows styled with the named
        ' Color.Red yield True; a row styled with an equivalent ARGB value yields False.
        Return Liste.Rows.Cast(Of DataGridViewRow).Select(Function(Zeile) Zeile.DefaultCellStyle.ForeColor = Color.Red).ToArray()
    End Function

    Private Shared Sub Angedockt(ByVal Liste As DockContent, ByVal Zustand As DockState)
        ' Checks that the list landed in the overview's DockPanel rather than the main window's,
        ' then checks its dock state.
        Assert.Same(Übersicht.DockPanel_Übersicht, Liste.DockPanel)
        Assert.Equal(Zustand, Liste.DockState)
    End Sub

    ''' <summary>Termine von Pferden und einer Person: Impfung, Schmied, Wurmkur, TA, erledigt …</summary>
    Private Shared Sub Pferdetermine_anlegen()
        ' Two horses of different sex, one person, and seven appointments. Four are open horse
        ' appointments, due in 3 days' time past, today, in 5 days and in 20 days; these are the
        ' ones the horse lists expect, in date order.
        Dim Stella As Integer = Pferd("Stella", "1")
        Dim Max As Integer = Pferd("Max", "0")
        ' A contact with Status 1 instead of 2. Its open appointment tomorrow must not appear in
        ' any horse list.
        Dim Person As Integer = Anlegen("Kontakt", "Status", "1", "Namen", "Anna Berg")
        Zuweisen(Termin(1, 0, Heute.AddDays(-3), "Impfung Influenza"), Stella)
        Zuweisen(Termin(1, 0, Heute.AddDays(20), "Impfung Tetanus"), Max)
        ' Status 2 marks a completed appointment. This one and the completed shoeing are expected
        ' to be missing from every horse list.
        Zuweisen(Termin(1, 2, Heute.AddDays(-40), "Impfung erledigt"), Max)
        Zuweisen(Termin(2, 0, Heute, "Hufe beschlagen"), Max)
        Zuweisen(Termin(2, 2, Heute.AddDays(-30), "Beschlag erledigt"), Stella)
        Zuweisen(Termin(12, 0, Heute.AddDays(5), "Tierarzt Zahnkontrolle"), Stella)
        Zuweisen(Termin(0, 0, Heute.AddDays(1), "Termin mit Anna"), Person)
    End Sub

    <Fact>
    Public Sub Offene_Termine_zeigt_die_offenen_allgemeinen_Termine_des_Benutzers()
        ' Each test seeds its rows inside this Using block, so they live in the database it
        ' creates and disposes.
        Using DB = Testdatenbank.SQLite()
            ' Only open kind-0 appointments of user 1 are expected. The completed one (Status 2),
            ' the other user's one and the kind-8 lesson are all seeded for today to prove they
            ' are filtered out rather than out of range.
            Termin(0, 0, Heute.AddDays(2), "Sattler")
            Termin(0, 0, Heute.AddDays(-1), "Futter bestellen")
            Termin(0, 2, Heute, "Erledigt")
            Termin(0, 0, Heute, "Termin eines anderen Benutzers", "2")
            Termin(8, 0, Heute, "Reitstunde")
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.OffeneTermineToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Termine = CRM.My.MyProject.Forms.Übersicht_Termine
                ' This list opens collapsed on the right edge. The next check requires it to be
                ' the auto-hide pane that is currently slid out.
                Angedockt(Liste, DockState.DockRightAutoHide)
                Assert.Same(Liste, Übersicht.DockPanel_Übersicht.ActiveAutoHideContent)
                Assert.Equal({"Futter bestellen", "Sattler"}, Spalte(Liste.DataGridView_Liste, "Betreff"))
                Assert.Equal({Heute.AddDays(-1).ToShortDateString, Heute.AddDays(2).ToShortDateString}, Spalte(Liste.DataGridView_Liste, "Datum"))
                ' The row from yesterday is red and the one in two days is not; overdue open
                ' appointments are highlighted.
                Assert.Equal({True, False}, Rot(Liste.DataGridView_Liste))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Offene_Aufgaben_zeigt_die_nicht_abgeschlossenen_Aufgaben_des_Benutzers()
        Using DB = Testdatenbank.SQLite()
            ' The expected result keeps Status "0", "1" and the empty status, sorted by due date
            ' with the empty due date last. Status "2" and the other user's task are dropped.
            ' Status "" shows as "offen" just like "0", and only the task two days overdue is red.
            Anlegen("Task", "Betreff", "Zaun reparieren", "Faellig", Heute.AddDays(-2).ToShortDateString, "Status", "0", "EquusUser", "1")
            Anlegen("Task", "Betreff", "Heu bestellen", "Faellig", Heute.AddDays(7).ToShortDateString, "Status", "1", "EquusUser", "1")
            Anlegen("Task", "Betreff", "Sattelkammer aufräumen", "Faellig", "", "Status", "", "EquusUser", "1")
            Anlegen("Task", "Betreff", "Erledigte Aufgabe", "Faellig", Heute.ToShortDateString, "Status", "2", "EquusUser", "1")
            Anlegen("Task", "Betreff", "Aufgabe eines anderen", "Faellig", Heute.ToShortDateString, "Status", "0", "EquusUser", "2")
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.OffeneAufgabenToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Aufgaben = CRM.My.MyProject.Forms.Übersicht_Aufgaben
                Angedockt(Liste, DockState.DockRight)
                Assert.Equal({"Zaun reparieren", "Heu bestellen", "Sattelkammer aufräumen"}, Spalte(Liste.DataGridView_Liste, "Aufgabe"))
                Assert.Equal({"offen", "wird erledigt", "offen"}, Spalte(Liste.DataGridView_Liste, "Status"))
                Assert.Equal({True, False, False}, Rot(Liste.DataGridView_Liste))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Termine_Pferde_zeigt_die_offenen_Termine_der_Pferde()
        Using DB = Testdatenbank.SQLite()
            Pferdetermine_anlegen()
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.TerminePferdeToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Pferde_Termine = CRM.My.MyProject.Forms.Übersicht_Pferde_Termine
                ' The order Influenza (-3), shoeing (today), vet (+5), Tetanus (+20) is date
                ' order, mixing kinds 1, 2 and 12 and both horses.
                Angedockt(Liste, DockState.DockRight)
                Assert.Equal({"Impfung Influenza", "Hufe beschlagen", "Tierarzt Zahnkontrolle", "Impfung Tetanus"}, Spalte(Liste.DataGridView_Liste, "Betreff"))
                Assert.Equal({"Stella", "Max", "Stella", "Max"}, Spalte(Liste.DataGridView_Liste, "Pferd"))
                Assert.Equal({"Impfung", "Schmied", "Tierarzt", "Impfung"}, Spalte(Liste.DataGridView_Liste, "Art"))
                ' Red covers the past appointment and today's; the ones in 5 and 20 days stay
                ' black.
                Assert.Equal({True, True, False, False}, Rot(Liste.DataGridView_Liste))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Impfungen_zeigt_die_offenen_Impftermine_der_Pferde()
        Using DB = Testdatenbank.SQLite()
            Pferdetermine_anlegen()
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.ImpfungenToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Pferde_Impf_Termine = CRM.My.MyProject.Forms.Übersicht_Pferde_Impf_Termine
                Angedockt(Liste, DockState.DockRight)
                ' Only kind 1 remains of the seeded horse appointments. The completed vaccination
                ' 40 days ago is missing despite lying in the past.
                Assert.Equal({"Impfung Influenza", "Impfung Tetanus"}, Spalte(Liste.DataGridView_Liste, "Betreff"))
                Assert.Equal({"Stella", "Max"}, Spalte(Liste.DataGridView_Liste, "Pferd"))
                Assert.Equal({True, False}, Rot(Liste.DataGridView_Liste))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Schmiedtermine_zeigt_die_offenen_Schmiedtermine_der_Pferde()
        Using DB = Testdatenbank.SQLite()
            Pferdetermine_anlegen()
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.SchmiedtermineToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Pferde_Schmied_Termine = CRM.My.MyProject.Forms.Übersicht_Pferde_Schmied_Termine
                Angedockt(Liste, DockState.DockRight)
                ' Of the two kind-2 appointments, only the open one due today remains; the
                ' completed one 30 days ago is excluded.
                Assert.Equal({"Hufe beschlagen"}, Spalte(Liste.DataGridView_Liste, "Betreff"))
                Assert.Equal({"Max"}, Spalte(Liste.DataGridView_Liste, "Pferd"))
                Assert.Equal({Heute.ToShortDateString}, Spalte(Liste.DataGridView_Liste, "Datum"))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Reitstunden_heute_zeigt_nur_die_heutigen_Reitstunden()
        Using DB = Testdatenbank.SQLite()
            ' Lessons are entered out of time order to show the list sorts by start time: 09:00
            ' comes before 17:00.
            Termin(8, 0, Heute, "Springstunde", Zeit:="17:00")
            ' Unlike the open-item lists, this one keeps a completed lesson and shows Status 2 as
            ' "abgeschlossen".
            Termin(8, 2, Heute, "Dressurstunde", Zeit:="09:00")
            Termin(8, 0, Heute.AddDays(1), "Reitstunde morgen")
            Termin(8, 0, Heute.AddDays(-1), "Reitstunde gestern")
            ' Kind 11 today belongs to the training list, not to this one.
            Termin(11, 0, Heute, "Beritt heute")
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.ReitstundenHeuteToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Reitstunden = CRM.My.MyProject.Forms.Übersicht_Reitstunden
                Angedockt(Liste, DockState.DockRight)
                Assert.Equal({"Dressurstunde", "Springstunde"}, Spalte(Liste.DataGridView_Liste, "Betreff"))
                Assert.Equal({"09:00 - 10:00", "17:00 - 18:00"}, Spalte(Liste.DataGridView_Liste, "Zeit"))
                Assert.Equal({"abgeschlossen", "offen"}, Spalte(Liste.DataGridView_Liste, "Status"))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Ausbildung_heute_zeigt_nur_die_heutigen_Beritttermine()
        Using DB = Testdatenbank.SQLite()
            Termin(11, 0, Heute, "Beritt Stella", Zeit:="08:00")
            ' This row has no Datum columns and user "0". Its UNIX stamps span from two days ago
            ' to three days ahead, and the list is still expected to include it because that range
            ' covers today.
            Anlegen("Termine", "Terminart", "11", "Status", "0", "Zeit", "07:00", "ZeitEnde", "07:30", "Betreff", "Führmaschine diese Woche",
                    "UNIXTime", Zeitstempel(Heute.AddDays(-2)), "UNIXTimeEnde", Zeitstempel(Heute.AddDays(3)), "EquusUser", "0")
            Termin(11, 0, Heute.AddDays(-1), "Beritt gestern")
            Termin(11, 0, Heute.AddDays(1), "Beritt morgen")
            Termin(8, 0, Heute, "Reitstunde heute")
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.BerittHeuteToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Beritt = CRM.My.MyProject.Forms.Übersicht_Beritt
                Angedockt(Liste, DockState.DockTop)
                ' The multi-day row comes before the 08:00 appointment of today. Yesterday's and
                ' tomorrow's kind-11 rows and the kind-8 lesson are absent.
                Assert.Equal({"Führmaschine diese Woche", "Beritt Stella"}, Spalte(Liste.DataGridView_Liste, "Betreff"))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    ''' <summary>Stellt ein Pferd von Anfang bis Ende in eine Box, wie die Boxenverwaltung</summary>
    Private Shared Sub Einstellen(ByVal ID_Pferd As Integer, ByVal ID_Box As Integer, ByVal Anfang As Date, ByVal Ende As Date)
        ' A box stay is stored both as text dates and as midnight UNIX stamps for its start and
        ' end.
        Anlegen("Boxen_Belegung", "ID_Kontakt", ID_Pferd, "ID_Boxen", ID_Box, "Anfang", Anfang.ToShortDateString, "Ende", Ende.ToShortDateString,
                "AnfangUNIX", Zeitstempel(Anfang), "EndeUNIX", Zeitstempel(Ende))
    End Sub

    <Fact>
    Public Sub Aktueller_Bestand_zeigt_die_Pferde_die_heute_eine_Box_belegen()
        Using DB = Testdatenbank.SQLite()
            Dim Box1 As Integer = Anlegen("Boxen", "Bezeichnung", "Box 1")
            Dim Box2 As Integer = Anlegen("Boxen", "Bezeichnung", "Box 2")
            ' The first horse has stayed for three months, with an end far in the future. It
            ' counts as present today.
            Einstellen(Pferd("Wotan"), Box1, Heute.AddMonths(-3), New Date(2099, 12, 31))
            ' Start and end both today: a one-day stay counts, so both bounds are inclusive.
            Einstellen(Pferd("Amira", "1"), Box2, Heute, Heute)
            ' Ended yesterday and starting tomorrow, respectively: both are outside today and are
            ' expected to be missing, as is the horse without any box.
            Einstellen(Pferd("Ausgezogen"), Box2, Heute.AddMonths(-2), Heute.AddDays(-1))
            Einstellen(Pferd("Kommt morgen"), Box2, Heute.AddDays(1), New Date(2099, 12, 31))
            Pferd("Ohne Box")
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.AktuellerBestandToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Bestand = CRM.My.MyProject.Forms.Übersicht_Bestand
                Angedockt(Liste, DockState.DockRight)
                Assert.Equal({"Amira", "Wotan"}, Spalte(Liste.DataGridView_Liste, "Pferd"))
                Assert.Equal({"Box 2", "Box 1"}, Spalte(Liste.DataGridView_Liste, "Box"))
                ' "seit" shows each stay's start date, not the horse's first stay in general.
                Assert.Equal({Heute.ToShortDateString, Heute.AddMonths(-3).ToShortDateString}, Spalte(Liste.DataGridView_Liste, "seit"))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Traechtige_Stuten_zeigt_die_als_traechtig_eingetragenen_Stuten()
        Using DB = Testdatenbank.SQLite()
            ' Luna is inserted before Bella, yet Bella is expected first, so the list sorts rather
            ' than keeping insertion order.
            Pferd("Luna", "1", "J")
            Pferd("Bella", "1", "J")
            Pferd("Nicht tragend", "1", "N")
            ' The expected result excludes a pregnant-marked stallion (sex "0") and a person
            ' (Status 1) with sex "1" and "J". Only horses with sex "1" and "J" in Email_3 remain.
            Pferd("Hengst", "0", "J")
            Anlegen("Kontakt", "Status", "1", "Namen", "Person", "Strasse", "1", "Email_3", "J")
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.TrächtigeStutenToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Tr_Stuten = CRM.My.MyProject.Forms.Übersicht_Tr_Stuten
                Angedockt(Liste, DockState.DockRight)
                Assert.Equal({"Bella", "Luna"}, Spalte(Liste.DataGridView_Liste, "Stute"))
                Assert.Equal({"DE 1234 Bella", "DE 1234 Luna"}, Spalte(Liste.DataGridView_Liste, "Lebensnummer"))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    Private Shared Function Email(ByVal Betreff As String, ByVal Status As String, ByVal Ordner As String, ByVal Tag As Date,
                                  Optional ByVal Benutzer As String = "1") As Integer
        ' Datum holds the full date and time text, while UNIXDatum is midnight of the same day.
        Return Anlegen("Email", "EquusUser", Benutzer, "Status", Status, "Ordner", Ordner, "Von", "info@hof.de", "Nach", "stall@hof.de",
                       "Betreff", Betreff, "Datum", Tag.ToString, "UNIXDatum", Zeitstempel(Tag))
    End Function

    <Fact>
    Public Sub Ungelesene_Emails_zeigt_die_ungelesenen_Emails_des_Benutzers()
        Using DB = Testdatenbank.SQLite()
            ' Kept as the ID so that exactly this mail can be marked read later.
            Dim Anfrage As Integer = Email("Anfrage Box", "0", "0", Heute.AddDays(-1))
            ' Folder "4" is listed as well as "0", while folders "-3" and "-5", read mails (Status
            ' "1") and another user's mail are expected to be left out.
            Email("Rechnung Futter", "0", "4", Heute)
            Email("Gelesen", "1", "0", Heute)
            Email("Gelöscht", "0", "-3", Heute)
            Email("Entwurf", "0", "-5", Heute)
            Email("An einen anderen Benutzer", "0", "0", Heute, "2")
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.UngeleseneEmailsToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Email = CRM.My.MyProject.Forms.Übersicht_Email
                Angedockt(Liste, DockState.DockBottomAutoHide)
                ' Today's mail comes before yesterday's: newest first.
                Assert.Equal({"Rechnung Futter", "Anfrage Box"}, Spalte(Liste.DataGridView_Liste, "Betreff"))

                ' Email_lesen markiert die Email als gelesen; der Aufruf aus den Email-Fenstern lädt neu
                Dim Lesen As New CRM.Email_lesen
                ' The form is used only for its methods and is never shown. DBconnect runs before
                ' SetEmailstatus, and Dispose releases the unshown form.
                Lesen.DBconnect()
                Lesen.SetEmailstatus(Anfrage)
                Lesen.Dispose()
                ' Without this reload the grid would still show both mails, since marking a mail
                ' read does not touch the open list.
                Liste.LadeEmailÜbersicht()
                Assert.Equal({"Rechnung Futter"}, Spalte(Liste.DataGridView_Liste, "Betreff"))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    Private Shared Sub Wiedervorlage(ByVal Titel As String, ByVal Fällig As Date, Optional ByVal Erledigt As String = "N")
        ' Every follow-up was created ten days ago. WVTyp "1" is displayed as "Kontakt" in the Typ
        ' column, and Erledigt defaults to "N".
        Anlegen("WV", "Datum", Heute.AddDays(-10).ToShortDateString, "DatumUNIX", Zeitstempel(Heute.AddDays(-10)), "DatumFaellig", Fällig.ToShortDateString,
                "Titel", Titel, "Grund", "Rückruf", "Aktion", "anrufen", "WVTyp", "1", "WVTyp_ID", "0", "Erledigt", Erledigt)
    End Sub

    <Fact>
    Public Sub Faellige_Wiedervorlagen_zeigt_die_heute_oder_frueher_faelligen()
        Using DB = Testdatenbank.SQLite()
            ' Due three days ago and due today are both listed, oldest first. Due in a week and
            ' the completed ("J") one are excluded.
            Wiedervorlage("Vertrag Müller", Heute.AddDays(-3))
            Wiedervorlage("Angebot Sattler", Heute)
            Wiedervorlage("Nächste Woche", Heute.AddDays(7))
            Wiedervorlage("Erledigt", Heute.AddDays(-1), "J")
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.DokumentenwiedervorlageToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Wiedervorlage = CRM.My.MyProject.Forms.Übersicht_Wiedervorlage
                Angedockt(Liste, DockState.DockRightAutoHide)
                Assert.Equal({"Vertrag Müller", "Angebot Sattler"}, Spalte(Liste.DataGridView_Liste, "Titel"))
                Assert.Equal({"Kontakt", "Kontakt"}, Spalte(Liste.DataGridView_Liste, "Typ"))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Geburtstagsliste_zeigt_das_Alter_am_kommenden_Geburtstag()
        Using DB = Testdatenbank.SQLite()
            ' People are Status 1 contacts with Kategorie 0. The birthday is stored as short date
            ' text.
            Dim Person = Function(Name As String, Geburtstag As Date) Anlegen("Kontakt", "Status", "1", "Kategorie", "0", "Namen", Name, "Geburtstag", Geburtstag.ToShortDateString)
            ' Born exactly 28 years ago today, so the "heute:" section shows "(28)".
            Person("Heute Kind", New Date(Heute.Year - 28, Heute.Month, Heute.Day))
            Dim Morgen As Date = Heute.AddDays(1)
            ' Age at the coming birthday: if today were 31 Dec 2024, tomorrow is 1 Jan 2025 and
            ' the entry reads (2025 - 1988) = 37.
            Person("Morgen Kind", New Date(1988, Morgen.Month, Morgen.Day))
            ' Gestern war der Geburtstag: der nächste ist in einem Jahr
            Dim Gestern As Date = Heute.AddDays(-1)
            ' The next birthday is a year after yesterday. If today were 1 Jan 2025, that is 31
            ' Dec 2025, giving 2025 - 1992 = 33; it is listed after tomorrow's birthday.
            Person("Gestern Kind", New Date(1992, Gestern.Month, Gestern.Day))
            ' A horse (Status 2) with a birthday tomorrow; only people are expected in the first
            ' six rows.
            Anlegen("Kontakt", "Status", "2", "Namen", "Pferd", "Geburtstag", New Date(2015, Morgen.Month, Morgen.Day).ToShortDateString)
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.GebutstageToolStripMenuItem)

                Dim Liste As CRM.Übersicht_Geburtstage = CRM.My.MyProject.Forms.Übersicht_Geburtstage
                Angedockt(Liste, DockState.DockRightAutoHide)
                ' Rows are a "heute:" header, today's entries, an empty separator row, the "in
                ' nächster Zeit" header, then upcoming birthdays. Names and ages are separated by
                ' two spaces.
                Assert.Equal({"heute:", "Heute Kind  (28)", "", "in nächster Zeit",
                              "Morgen Kind  (" & (Morgen.Year - 1988) & ")", "Gestern Kind  (" & (Gestern.AddYears(1).Year - 1992) & ")"},
                             Spalte(Liste.DataGridGB, "Betreff").Take(6))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Doppelklick_oeffnet_den_Termin_und_die_Wiedervorlage_in_ihren_Fenstern()
        Using DB = Testdatenbank.SQLite()
            Termin(0, 0, Heute, "Sattler")
            Zuweisen(Termin(1, 0, Heute, "Impfung Influenza"), Pferd("Stella", "1"))
            Wiedervorlage("Vertrag Müller", Heute)
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.OffeneTermineToolStripMenuItem)
                Ansicht(Hauptfenster.ImpfungenToolStripMenuItem)
                ' Row 0 is the only row of each list. The appointment opens as a normal window, so
                ' Bedienen reports no dialog.
                Assert.Empty(Dialoge.Bedienen(Sub() Zeile_klicken(CRM.My.MyProject.Forms.Übersicht_Termine.DataGridView_Liste, 0, True)))
                Assert.Empty(Dialoge.Bedienen(Sub() Zeile_klicken(CRM.My.MyProject.Forms.Übersicht_Pferde_Impf_Termine.DataGridView_Liste, 0, True)))
                ' OpenForms lists the windows in the order they opened: the general appointment
                ' first, then the vaccination.
                Dim Fenster As CRM.Termine() = Application.OpenForms.OfType(Of CRM.Termine).ToArray()
                Assert.Equal({"Sattler", "Impfung Influenza"}, Fenster.Select(Function(f) f.TextTerminBetreff.Text))
                ' The appointment windows are closed so that only the follow-up dialog appears in
                ' the next part.
                For Each Terminfenster As CRM.Termine In Fenster
                    Terminfenster.Close()
                Next

                ' Die Wiedervorlage öffnet als Dialog wie aus der Wiedervorlagenliste
                Ansicht(Hauptfenster.DokumentenwiedervorlageToolStripMenuItem)
                Dim Titel As String = Nothing
                ' The second argument is called for each dialog. It reads the title and closes the
                ' dialog, which ends the modal call so the double-click returns.
                Dim Gezeigt As List(Of String) = Dialoge.Bedienen(
                    Sub() Zeile_klicken(CRM.My.MyProject.Forms.Übersicht_Wiedervorlage.DataGridView_Liste, 0, True),
                    Sub(Dialog)
                        Titel = DirectCast(Dialog, CRM.Wiedervorlage_Neu).TextBox_Titel.Text
                        Dialog.Close()
                    End Sub)
                ' Exactly one dialog must have appeared, and it must be the follow-up editor.
                Assert.Single(Gezeigt)
                Assert.Equal("Vertrag Müller", Titel)
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Aktualisieren_laedt_die_festen_und_die_anderen_offenen_Listen_neu()
        Using DB = Testdatenbank.SQLite()
            Dim Box As Integer = Anlegen("Boxen", "Bezeichnung", "Box 1")
            Einstellen(Pferd("Wotan"), Box, Heute.AddMonths(-1), New Date(2099, 12, 31))
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.AktuellerBestandToolStripMenuItem)
                Ansicht(Hauptfenster.TerminePferdeToolStripMenuItem)
                Dim Bestand As CRM.Übersicht_Bestand = CRM.My.MyProject.Forms.Übersicht_Bestand
                Dim Pferdetermine As CRM.Übersicht_Pferde_Termine = CRM.My.MyProject.Forms.Übersicht_Pferde_Termine
                Assert.Equal({"Wotan"}, Spalte(Bestand.DataGridView_Liste, "Pferd"))
                ' The horse-appointment list starts empty, which shows that the later row comes
                ' only from the refresh.
                Assert.Empty(Spalte(Pferdetermine.DataGridView_Liste, "Betreff"))

                ' Rows added while the lists are open stay invisible until the refresh button is
                ' clicked.
                Dim Amira As Integer = Pferd("Amira", "1")
                Einstellen(Amira, Box, Heute, New Date(2099, 12, 31))
                ' Kind 3 due today for the newly boxed horse. Its appearance shows this list also
                ' covers kind 3.
                Zuweisen(Termin(3, 0, Heute, "Wurmkur"), Amira)
                Assert.Empty(Dialoge.Bedienen(Sub() Übersicht.Button_Aktualisieren.PerformClick()))
                ' Both the box stock list and the appointment list reload from the one button.
                Assert.Equal({"Amira", "Wotan"}, Spalte(Bestand.DataGridView_Liste, "Pferd"))
                Assert.Equal({"Wurmkur"}, Spalte(Pferdetermine.DataGridView_Liste, "Betreff"))
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Die_Anordnung_der_Listen_wird_gespeichert_und_beim_naechsten_Oeffnen_wiederhergestellt()
        ' The main window's layout file and the overview's. Angemeldet deletes only the
        ' overview's, so the Finally block removes both for later tests.
        Dim Dateien() As String = {IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "DockPanel.config"), Anordnung}
        Using DB = Testdatenbank.SQLite()
            Zuweisen(Termin(1, 0, Heute, "Impfung Influenza"), Pferd("Stella", "1"))
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                Ansicht(Hauptfenster.ImpfungenToolStripMenuItem)
                Ansicht(Hauptfenster.BerittHeuteToolStripMenuItem)
                Ansicht(Hauptfenster.UngeleseneEmailsToolStripMenuItem)
                Ansicht(Hauptfenster.GebutstageToolStripMenuItem)
                ' The navigation pane docks on the main window's left side, not in the overview.
                Hauptfenster.NavigationToolStripMenuItem.PerformClick()
                Dim Impfungen As CRM.Übersicht_Pferde_Impf_Termine = CRM.My.MyProject.Forms.Übersicht_Pferde_Impf_Termine
                Dim Navigation As CRM.Navigation = CRM.My.MyProject.Forms.Navigation
                Assert.Equal(DockState.DockLeft, Navigation.DockState)

                ' Saving the window settings must write both layout files.
                Hauptfenster.FenstereinstellungenSpeichernToolStripMenuItem1.PerformClick()
                Assert.True(Dateien.All(Function(Konfiguration) IO.File.Exists(Konfiguration)))

                ' Abmelden schließt die Übersicht samt ihren Listen und die Navigation
                Hauptfenster.LoginClose = True
                ' Logging out is expected to dispose the lists and the navigation pane. This
                ' forces fresh instances when the overview is shown again.
                Hauptfenster.Abmelden()
                Assert.True(Impfungen.IsDisposed)
                Assert.True(Navigation.IsDisposed)

                ' The layout file is left in place here, so this Show restores the four saved
                ' lists without any menu click.
                Assert.Empty(Dialoge.Bedienen(Sub() Übersicht.Show()))
                Dim Wieder As CRM.Übersicht_Pferde_Impf_Termine = CRM.My.MyProject.Forms.Übersicht_Pferde_Impf_Termine
                ' A new instance means the dock state below comes from the saved layout, not from
                ' the old form.
                Assert.NotSame(Impfungen, Wieder)
                Angedockt(Wieder, DockState.DockRight)
                Angedockt(CRM.My.MyProject.Forms.Übersicht_Beritt, DockState.DockTop)
                Angedockt(CRM.My.MyProject.Forms.Übersicht_Email, DockState.DockBottomAutoHide)
                ' Four contents: the lists opened before saving. The navigation pane lives in the
                ' main window and is not counted.
                Assert.Equal(4, Übersicht.DockPanel_Übersicht.Contents.Count)
                Assert.Equal({"Impfung Influenza"}, Spalte(Wieder.DataGridView_Liste, "Betreff"))
                ' Restored lists also load their data, not only their position.
                Assert.Contains("in nächster Zeit", Spalte(CRM.My.MyProject.Forms.Übersicht_Geburtstage.DataGridGB, "Betreff"))

                ' Aktualisieren lädt die Listen neu; die Anordnung kommt nur in ein leeres DockPanel
                Zuweisen(Termin(1, 0, Heute.AddDays(1), "Impfung Herpes"), Pferd("Max"))
                Übersicht.Button_Aktualisieren.PerformClick()
                ' Still four after refreshing: the layout is not loaded a second time into a
                ' filled DockPanel, which would duplicate contents.
                Assert.Equal(4, Übersicht.DockPanel_Übersicht.Contents.Count)
                ' The new vaccination due tomorrow appears after today's one, in the same list
                ' instance.
                Assert.Equal({"Impfung Influenza", "Impfung Herpes"}, Spalte(Wieder.DataGridView_Liste, "Betreff"))
            Finally
                Schliessen(Hauptfenster)
                ' Removed even when an assertion fails, so no saved layout leaks into other tests.
                For Each Konfiguration As String In Dateien
                    IO.File.Delete(Konfiguration)
                Next
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Navigation_zeigt_die_Eintraege_der_Navigationsleiste_und_fuehrt_sie_aus()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Angemeldet()
            Try
                ' Wie Anmelden für einen Benutzer ohne das Recht auf Dokumente
                Hauptfenster.ToolStripButton_Nav_DMS.Visible = False
                ' A fresh instance rather than the My.Forms default, closed explicitly at the end.
                Dim Navigation As New CRM.Navigation
                Navigation.Show()
                Dim Knoten As TreeNodeCollection = Navigation.TreeView_Navigation.Nodes
                Dim Texte As String() = Knoten.Cast(Of TreeNode).Select(Function(k) k.Text).ToArray()
                Assert.Equal("Übersicht", Texte(0))
                Assert.Contains(Hauptfenster.ToolStripButton_Nav_Kontakte.Text, Texte)
                Assert.DoesNotContain(Hauptfenster.ToolStripButton_Nav_DMS.Text, Texte)
                Assert.DoesNotContain(Hauptfenster.ToolStripSplitButton1.Text, Texte)
                ' Exactly one top node carries the horse-management split button as its Tag. Its
                ' children are expected to include the stable-plan item from that button's menu.
                Dim Pferdeverwaltung As TreeNode = Knoten.Cast(Of TreeNode).Single(Function(k) k.Tag Is Hauptfenster.ToolStripSplitButton_Nav_Pferdeverwaltung)
                Assert.Contains(Hauptfenster.ToolStripMenuItem_Nav_Stallplan.Text, Pferdeverwaltung.Nodes.Cast(Of TreeNode).Select(Function(k) k.Text))

                ' Ein Klick auf "Übersicht" zeigt die Übersicht im Hauptfenster wie der Knopf der Leiste
                Übersicht.Close()
                Dim Klick As New TreeNodeMouseClickEventArgs(Knoten(0), MouseButtons.Left, 1, 0, 0)
                ' OnNodeMouseClick is protected, so reflection raises the NodeMouseClick event as
                ' a real left click would, without mouse input. The arguments are: left button,
                ' one click, position 0,0.
                GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Navigation.TreeView_Navigation, {Klick})
                ' Unlike the free-floating overview of Angemeldet, the click docks it as a
                ' document in the main window's standard panel.
                Assert.Same(Hauptfenster.DockPanel_Standardansicht, Übersicht.DockPanel)
                Assert.Equal(DockState.Document, Übersicht.DockState)
                Navigation.Close()
            Finally
                Schliessen(Hauptfenster)
            End Try
        End Using
    End Sub

End Class
