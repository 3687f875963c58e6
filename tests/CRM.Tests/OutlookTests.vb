Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Extras > Outlook abgleichen: die für Outlook markierten Kontakte und Personen und alle Termine stehen
''' danach in den Standardordnern von Outlook (Stand-in); was dort vorher stand, ist ersetzt.
''' </summary>
Public Class OutlookTests

    ''' <summary>
    ''' xUnit builds a fresh instance of the class for every test method, so the preparation runs
    ''' again before each test.
    ''' </summary>
    Public Sub New()
        Testumgebung.Vorbereiten()
    End Sub

    Private Shared Function Einfügen(ByVal Befehl As String, ByVal ParamArray Werte() As Object) As Long
        Return CLng(SQL(Befehl & "; SELECT last_insert_rowid();", Werte))
    End Function

    ''' <summary>
    ''' Reads every item of one Outlook default folder through the MAPI namespace of a new
    ''' Application. Outlook Items are indexed from 1, so Range(1, Count) visits each item once.
    ''' Each item is cast to T, which throws if the folder holds an item of another kind.
    ''' </summary>
    Private Shared Function Ordner(Of T)(ByVal Art As Outlook.OlDefaultFolders) As List(Of T)
        Dim Elemente As Outlook.Items = New Outlook.Application().GetNamespace("MAPI").GetDefaultFolder(Art).Items
        Return Enumerable.Range(1, Elemente.Count).Select(Function(i) CType(Elemente.Item(i), T)).ToList()
    End Function

    <Fact>
    Public Sub Abgleich_ersetzt_Kontakte_und_Termine_in_Outlook()
        Using DB = Testdatenbank.SQLite()
            Dim Hauptfenster As CRM.MDI = Testdatenbank.Hauptfenster
            ' Anna is a company contact (Status 1) marked for Outlook. Her key is kept because Tom
            ' points at it through Kontakt_ID, and the exported CustomerID must carry it.
            Dim Anna As Long = Einfügen("INSERT INTO Kontakt (Status, Outlook, Nachname, Vorname, Firma1, Firma2, Ort, Geburtstag) VALUES ('1', 'J', 'Berger', 'Anna', 'Hof', 'Berger', 'Celle', '03.04.1975')")
            Einfügen("INSERT INTO Kontakt (Status, Outlook, Nachname, Vorname, Ort, Kontakt_ID) VALUES ('0', 'J', 'Berger', 'Tom', 'Celle', @p0)", Anna)
            ' Marked 'N', so this contact must not reach Outlook. The next row is marked 'J' but
            ' has Status 3, and it must not reach Outlook either, since exactly the two Berger
            ' contacts are expected.
            Einfügen("INSERT INTO Kontakt (Status, Outlook, Nachname, Vorname) VALUES ('1', 'N', 'Ohne', 'Outlook')")
            Einfügen("INSERT INTO Kontakt (Status, Outlook, Nachname, Vorname) VALUES ('3', 'J', 'Reithalle', 'Nord')")
            Dim Schmied As Long = Einfügen("INSERT INTO Termine (Betreff, Ort, Datum, Zeit, DatumEnde, ZeitEnde, Status, Reminder) VALUES ('Hufschmied', 'Stall', '12.05.2025', '10:00', '12.05.2025', '11:30', '0', 'J')")
            Einfügen("INSERT INTO Termine (Betreff, Ort, Datum, Zeit, DatumEnde, ZeitEnde, Status, Reminder) VALUES ('Turnier', 'Verden', '14.05.2025', '00:00', '15.05.2025', '00:00', '1', 'J')")
            ' Saved before the sync. The contact list asserted below has only the two Berger
            ' names, which shows that the sync replaced this entry rather than adding to it.
            Dim Alt As Outlook.ContactItem = New Outlook.Application().CreateItem(Outlook.OlItemType.olContactItem)
            Alt.LastName = "Alt"
            Alt.Save()
            Try
                Assert.Empty(Dialoge.Bedienen(Sub() Hauptfenster.OutlookAbgleichenToolStripMenuItem.PerformClick()))

                ' Sorting by first name puts Anna at index 0 and Tom at index 1, whatever order
                ' the folder returns.
                Dim Kontakte = Ordner(Of Outlook.ContactItem)(Outlook.OlDefaultFolders.olFolderContacts).OrderBy(Function(k) k.FirstName).ToList()
                Assert.Equal({"Berger Anna", "Berger Tom"}, Kontakte.Select(Function(k) k.LastName & " " & k.FirstName))
                Assert.Equal("Hof Berger", Kontakte(0).CompanyName)
                Assert.Equal("Celle", Kontakte(0).HomeAddressCity)
                Assert.Equal(#4/3/1975#, Kontakte(0).Birthday)
                Assert.Equal(Anna & ";0", Kontakte(0).CustomerID)
                ' Eine Person (Status 0) geht ohne Firma und Anschrift und ohne Geburtstag hinüber
                Assert.Null(Kontakte(1).HomeAddressCity)
                ' Tom has no birthday in the table, and Outlook reports an unset date as the first
                ' of January 4501.
                Assert.Equal(#1/1/4501#, Kontakte(1).Birthday)

                ' Sorting by start puts the earlier Hufschmied appointment at index 0.
                Dim Termine = Ordner(Of Outlook.AppointmentItem)(Outlook.OlDefaultFolders.olFolderCalendar).OrderBy(Function(t) t.Start).ToList()
                Assert.Equal({"Hufschmied", "Turnier"}, Termine.Select(Function(t) t.Subject))
                Assert.Equal(New Date(2025, 5, 12, 10, 0, 0), Termine(0).Start)
                Assert.Equal(New Date(2025, 5, 12, 11, 30, 0), Termine(0).End)
                Assert.False(Termine(0).AllDayEvent)
                Assert.True(Termine(0).ReminderSet)
                ' BillingInformation carries the Termine key as text, which ties the Outlook item
                ' back to its row.
                Assert.Equal(CStr(Schmied), Termine(0).BillingInformation)
                ' Gleiche Anfangs- und Endzeit: ganztägig; erledigt (Status 1): ohne Erinnerung
                Assert.True(Termine(1).AllDayEvent)
                ' Both times are 00:00, which makes the appointment all-day. Its end then becomes
                ' 23:59 of the end day instead of midnight.
                Assert.Equal(New Date(2025, 5, 15, 23, 59, 0), Termine(1).End)
                Assert.False(Termine(1).ReminderSet)
            Finally
                ' In Finally, so the main window is disposed even when an assertion fails.
                Hauptfenster.Dispose()
            End Try
        End Using
    End Sub

End Class
