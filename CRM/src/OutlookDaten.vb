' Replaces the default Outlook contacts and calendar folders with rows from the CRM database, and
' can also walk the Outlook contacts back without storing anything. DBconnect must run first,
' because it fills the shared conn, cmd and reader fields and the connection string that both
' export methods use. Each export method deletes every item it can from the Outlook folder, then
' opens the shared connection and runs one query twice. The first pass only counts rows to size
' the progress bar, and the second creates and saves one Outlook item per row. Errors close the
' progress window and show a message box, and a Finally block closes the reader and connection.
Imports System.Runtime.InteropServices
Public Class OutlookDaten

    ''' <summary>
    ''' Late-bound fields filled by DBconnect; the export methods reuse conn, cmd and reader, so
    ''' calling them before DBconnect leaves these as Nothing.
    ''' </summary>
    Private conn, conn2, cmd, cmd2, reader, reader2
    Private DatenbankString As String
    Private Profil As String = "Outlook"
    ''' <summary>
    ''' Missing.Value lets the COM Logon call leave its optional password argument out, so the
    ''' profile's stored credentials apply.
    ''' </summary>
    Private Password = System.Reflection.Missing.Value

    ''' <summary>
    ''' Takes every connection, command and reader from a single DBinterface instance so that they
    ''' share one configuration, and also copies its connection string.
    ''' </summary>
    Function DBconnect()
        Dim dbIF = New DBinterface
        conn = dbIF.Connection_1()
        cmd = dbIF.Command_1()
        reader = dbIF.DataReader_1()
        conn2 = dbIF.Connection_2()
        cmd2 = dbIF.Command_2()
        reader2 = dbIF.DataReader_2()
        DatenbankString = dbIF.Datenbankstring()
    End Function


    ''' <summary>
    ''' Clears the default Outlook contacts folder, then writes one new contact for each active
    ''' Kontakt row flagged for Outlook.
    ''' </summary>
    Function EquusCRM_Kontakte_to_Oulook()

        Dim Result

        Dim Verlaufsanzeige As New Verlauf
        Verlaufsanzeige.Text = "Outlook mit EquusCRM abgleichen"
        Verlaufsanzeige.Label_Text.Text = "Kontakte in Outlook löschen..."
        Verlaufsanzeige.Show()
        Try
            ' General application classes 
            Dim outlookApp As New Outlook.Application
            Dim outlookNameSpace As Outlook.NameSpace = outlookApp.GetNamespace("mapi")
            Dim contactsFolder As Outlook.MAPIFolder
            Dim contactItems As Outlook.Items
            Dim contactItem As Outlook.ContactItem

            Dim lCount As Integer

            ''Logon to Outlook. 
            outlookNameSpace.Logon(Profil, Password, False, True)
            contactsFolder = outlookNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            contactItems = contactsFolder.Items
            ' Count is read once here only to size the progress bar; the deletion loop rereads it
            ' after every delete.
            lCount = contactItems.Count

            Verlaufsanzeige.ProgressBar_Verlauf.Maximum = lCount
            Verlaufsanzeige.Refresh()
            'Outlook-Kontakte löschen
            Dim lSkipped As Integer = 0
            ' Deletes from the highest 1-based index down, so lower indices stay stable; an item
            ' that throws is left in place and counted in lSkipped, which moves lCount below it.
            ' For example, with 5 items where item 5 fails: lSkipped becomes 1 and lCount 4,
            ' deleting item 4 leaves Count 4 and lCount 3, and the loop ends at 0 with only the
            ' undeletable item left.
            Do While lCount > 0
                Try
                    contactItems.Item(lCount).delete()


                Catch ex As Exception
                    lSkipped = lSkipped + 1
                End Try
                lCount = contactItems.Count - lSkipped

                ' Progress counts removed or skipped items. For example, with 40 contacts at the start and 25
                ' left, the bar shows 15.
                Verlaufsanzeige.ProgressBar_Verlauf.Value = Verlaufsanzeige.ProgressBar_Verlauf.Maximum - lCount
                Verlaufsanzeige.Refresh()
            Loop

            Verlaufsanzeige.Label_Text.Text = "Kontakte in Outlook speichern..."
            Try

                Try
                    ' Needs the conn and cmd objects set by DBconnect; the connection string is
                    ' reassigned on every run.
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open()

                    Dim anz

                    anz = 0
                    ' Rows with Status 0 or 1 and Outlook = 'J' are read here only to count them,
                    ' because the reader gives no row count up front and the count becomes the
                    ' progress maximum.
                    cmd.CommandText = "SELECT * FROM Kontakt where ((Status ='0' or Status ='1') and Outlook ='J');" 'Alle abgesagte ausblenden !!!!
                    reader = cmd.ExecuteReader()

                    Dim HasRow As Boolean

                    HasRow = reader.HasRows
                    If HasRow Then
                        Do While reader.Read
                            anz = anz + 1

                        Loop
                    End If
                    reader.Close()

                    Verlaufsanzeige.ProgressBar_Verlauf.Maximum = anz

                    cmd.CommandText = "SELECT * FROM Kontakt where ((Status ='0' or Status ='1') and Outlook ='J');" 'Alle abgesagte ausblenden !!!!
                    ' The same query is run again to read the data, so the counting reader must
                    ' already be closed before this call.
                    reader = cmd.ExecuteReader()

                    HasRow = reader.HasRows
                    Dim zaehl As Integer
                    If HasRow Then
                        Do While reader.Read
                            Dim contact As Outlook.ContactItem

                            ' A new contact item is only written to Outlook by the Save call in a
                            ' matching Case branch.
                            contact = outlookApp.CreateItem(Outlook.OlItemType.olContactItem)

                            Dim Status = reader("Status")
                            ' Status 0 rows get names, phones, e-mails, web page and notes, with
                            ' company and home address cleared; Status 1 rows also copy company
                            ' and address. For any other value, the created item is never saved.
                            Select Case Status

                                Case 0 'Archivieren

                                    contact.Birthday = Nothing
                                    Dim DatumString As String
                                    DatumString = reader("Geburtstag").ToString()
                                    DatumString = DatumString.Replace(" ", "")

                                    ' A birthday that is blank after removing spaces is set to
                                    ' 1/1/4501, which Outlook treats as no date.
                                    If DatumString = "" Then
                                        contact.Birthday = "#1/1/4501#"
                                    Else
                                        ' Only the exact day.month.four-digit-year form with
                                        ' two-digit day and month parses; anything else throws,
                                        ' and the catch sits outside the row loop, so one bad date
                                        ' ends the whole export while contacts already saved stay
                                        ' in Outlook.
                                        contact.Birthday = DateTime.ParseExact(DatumString, "dd.MM.yyyy", Nothing)
                                    End If
                                    contact.CompanyName = Nothing
                                    contact.LastName = reader("Nachname").ToString()
                                    contact.FirstName = reader("Vorname").ToString()
                                    contact.HomeAddressStreet = Nothing
                                    contact.HomeAddressPostalCode = Nothing
                                    contact.HomeAddressCity = Nothing
                                    contact.HomeTelephoneNumber = reader("Telefon").ToString()
                                    contact.BusinessTelephoneNumber = reader("Telefon_2").ToString()
                                    contact.Home2TelephoneNumber = reader("Handy").ToString()
                                    contact.Email1Address = reader("Email").ToString()
                                    contact.Email2Address = reader("Email_2").ToString()
                                    contact.Email3Address = reader("Email_3").ToString()
                                    contact.WebPage = reader("Homepage").ToString()
                                    contact.Body = reader("Bemerkung").ToString()
                                    ' Joins both ID columns with a semicolon, so ID_Kontakt 12 and
                                    ' Kontakt_ID 7 are stored as "12;7".
                                    contact.CustomerID = reader("ID_Kontakt") & ";" & reader("Kontakt_ID")
                                    contact.Save()

                                Case 1 'zur weiteren Bearbeitung stehen lassen
                                    contact.Birthday = Nothing
                                    Dim DatumString As String
                                    DatumString = reader("Geburtstag").ToString()
                                    DatumString = DatumString.Replace(" ", "")

                                    If DatumString = "" Then
                                        contact.Birthday = "#1/1/4501#"
                                    Else
                                        contact.Birthday = DateTime.ParseExact(DatumString, "dd.MM.yyyy", Nothing)
                                    End If

                                    ' The two company columns are joined with a single space.
                                    contact.CompanyName = reader("Firma1") & " " & reader("Firma2")
                                    contact.LastName = reader("Nachname").ToString()
                                    contact.FirstName = reader("Vorname").ToString()
                                    contact.HomeAddressStreet = reader("Strasse").ToString()
                                    contact.HomeAddressPostalCode = reader("PLZ").ToString()
                                    contact.HomeAddressCity = reader("Ort").ToString()
                                    contact.HomeTelephoneNumber = reader("Telefon").ToString()
                                    contact.BusinessTelephoneNumber = reader("Telefon_2").ToString()
                                    contact.Home2TelephoneNumber = reader("Handy").ToString()
                                    contact.Email1Address = reader("Email").ToString()
                                    contact.Email2Address = reader("Email_2").ToString()
                                    contact.Email3Address = reader("Email_3").ToString()
                                    contact.WebPage = reader("Homepage").ToString()
                                    contact.Body = reader("Bemerkung").ToString()
                                    contact.CustomerID = reader("ID_Kontakt") & ";" & reader("Kontakt_ID")


                                    contact.Save()

                            End Select

                            ' Counts every row read, including any that were not saved, so the bar
                            ' reaches the count from the first pass.
                            zaehl = zaehl + 1

                            Verlaufsanzeige.ProgressBar_Verlauf.Value = zaehl
                            Verlaufsanzeige.Refresh()

                            contact = Nothing
                        Loop
                    End If
                    reader.Close()
                    Verlaufsanzeige.Close()
                Catch ex As Exception
                    Verlaufsanzeige.Close()
                    MessageBox.Show(ex.Message, "Fehler EquusCRM Kontakte to Outlook", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    reader.Close()
                End Try
            Finally
                ' Runs after both the normal path and the inner Catch, so the reader and
                ' connection are closed on every path out of this block.
                reader.Close()
                conn.Close()
            End Try
        Catch ex As Exception
            ' Reached for failures that start Outlook, log on or delete items, and for errors
            ' thrown while closing in the Finally block.
            Verlaufsanzeige.Close()
            MessageBox.Show(ex.Message, "EquusCRM", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function


    ''' <summary>
    ''' Logs on and reads last name, entry ID, modification time and birthday from each contact. The
    ''' values stay in loop locals and nothing is written to the database; the result is True if
    ''' every item was read, or False on the first exception.
    ''' </summary>
    Function Oulook_to_EquusCRM()
        ' General application classes 
        Dim outlookApp As New Outlook.Application
        Dim outlookNameSpace As Outlook.NameSpace = outlookApp.GetNamespace("mapi")
        Dim contactsFolder As Outlook.MAPIFolder
        Dim contactItems As Outlook.Items
        Dim contactItem As Outlook.ContactItem


        Try
            ''Logon to Outlook. 
            outlookNameSpace.Logon(Profil, Password, False, True)
            contactsFolder = outlookNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            contactItems = contactsFolder.Items
            Dim lCount As Integer = contactItems.Count
            ' Outlook Items indices are 1-based, so the loop runs from 1 to Count.
            For j = 1 To lCount
                Dim LastName = contactItems.Item(j).LastName
                Dim EntryID = contactItems.Item(j).EntryID
                Dim LastModDate = contactItems.Item(j).LastModificationTime
                Dim Geburtstag = contactItems.Item(j).Birthday

            Next
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function


    ''' <summary>
    ''' Calendar counterpart of the contact export: clears the default calendar folder, then creates
    ''' one appointment per Termine row, with no filter on the query.
    ''' </summary>
    Function EquusCRM_Kalender_to_Outlook()

        Dim Result

        Dim Verlaufsanzeige As New Verlauf
        Verlaufsanzeige.Text = "Outlook mit EquusCRM abgleichen"
        Verlaufsanzeige.Label_Text.Text = "Termine in Outlook löschen..."
        Verlaufsanzeige.Show()
        Try
            ' General application classes 
            Dim outlookApp As New Outlook.Application
            Dim outlookNameSpace As Outlook.NameSpace = outlookApp.GetNamespace("mapi")
            Dim contactsFolder As Outlook.MAPIFolder
            Dim contactItems As Outlook.Items
            Dim contactItem As Outlook.AppointmentItem

            Dim lCount As Integer

            ''Logon to Outlook. 
            outlookNameSpace.Logon(Profil, Password, False, True)
            ' Despite the contact-style variable names, this folder and its items are the default
            ' calendar.
            contactsFolder = outlookNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderCalendar)
            contactItems = contactsFolder.Items
            lCount = contactItems.Count


            Verlaufsanzeige.ProgressBar_Verlauf.Maximum = lCount
            ' This works like the contact deletion loop: it removes the last item not yet skipped
            ' and rereads Count.
            Dim lSkipped As Integer = 0
            Do While lCount > 0
                Try
                    contactItems.Item(lCount).delete()


                Catch ex As Exception
                    lSkipped = lSkipped + 1
                End Try
                lCount = contactItems.Count - lSkipped

                Verlaufsanzeige.ProgressBar_Verlauf.Value = Verlaufsanzeige.ProgressBar_Verlauf.Maximum - lCount
                Verlaufsanzeige.Refresh()
            Loop

            Verlaufsanzeige.Label_Text.Text = "Termine in Outlook speichern..."
            Try

                Try
                    conn.ConnectionString = DatenbankString
                    cmd.Connection = conn
                    conn.Open()

                    Dim Anzahl

                    Anzahl = 0
                    ' As in the contact export, this first pass only counts rows to set the
                    ' progress maximum.
                    cmd.CommandText = "SELECT * FROM Termine;"
                    reader = cmd.ExecuteReader()

                    Dim HasRow As Boolean

                    HasRow = reader.HasRows
                    If HasRow Then
                        Do While reader.Read
                            Anzahl = Anzahl + 1

                        Loop
                    End If
                    reader.Close()

                    Verlaufsanzeige.ProgressBar_Verlauf.Maximum = Anzahl
                    Dim Zaehler As Integer
                    ' Anzahl is reset so it can serve as the progress counter for the second pass.
                    Anzahl = 0

                    cmd.CommandText = "SELECT * FROM Termine;"
                    reader = cmd.ExecuteReader()

                    HasRow = reader.HasRows
                    If HasRow Then
                        Do While reader.Read
                            Dim termin As Outlook.AppointmentItem

                            termin = outlookApp.CreateItem(Outlook.OlItemType.olAppointmentItem)
                            Dim Von As String
                            Dim Bis As String

                            Dim reminder As String
                            reminder = reader("Status").ToString()

                            Dim reminderchecker As String

                            reminderchecker = reader("Reminder").ToString()

                            Dim Zeit = reader("Zeit")
                            Dim Zeitende = reader("Zeitende")
                            Dim Datum = reader("Datum")
                            Dim DatumEnde = reader("DatumEnde")
                            ' Date and time columns are joined as text and later converted to the
                            ' Start and End dates, using the current culture's date format.
                            Dim Nowtime As String = Datum & " " & Zeit
                            Dim Nowtimeende As String = DatumEnde & " " & Zeitende
                            ' Equal start and end times mark an all-day appointment: for example,
                            ' Zeit and Zeitende both "09:00" give Start at 00:00 on Datum and End
                            ' at 23:59 on DatumEnde, and the times themselves are ignored.
                            If Zeit = Zeitende Then

                                termin.Start = System.Convert.ToString(Datum & " 00:00")
                                termin.End = System.Convert.ToString(DatumEnde & " 23:59")
                                termin.AllDayEvent = True


                            Else
                                termin.AllDayEvent = False
                                termin.Start = System.Convert.ToString(Nowtime)
                                termin.End = System.Convert.ToString(Nowtimeende)
                            End If

                            ' A reminder is set only when Val of Status is 0 and Reminder is "J".
                            ' Val of empty or non-numeric text is 0, so a blank Status with
                            ' Reminder "J" also gets a reminder.
                            If Val(reminder) = 0 Then
                                If reminderchecker = "J" Then
                                    termin.ReminderSet = True

                                Else
                                    termin.ReminderSet = False

                                End If
                            Else
                                termin.ReminderSet = False

                            End If

                            ' The 15-minute lead time is written even when ReminderSet is False.
                            termin.ReminderMinutesBeforeStart = 15

                            ' The row's ID_Termine is kept in BillingInformation, the only
                            ' database key stored on the appointment.
                            termin.BillingInformation = reader("ID_Termine")

                            termin.Subject = reader("Betreff").ToString()

                            termin.Location = reader("Ort").ToString()
                            termin.Body = reader("Beschreibung").ToString()

                            ' Each appointment is saved on its own, so one that fails leaves the
                            ' appointments saved before it in the calendar.
                            termin.Save()
                            Anzahl = Anzahl + 1
                            Verlaufsanzeige.ProgressBar_Verlauf.Value = Anzahl
                            Verlaufsanzeige.Refresh()
                        Loop
                    End If
                    reader.Close()
                    Verlaufsanzeige.Close()
                Catch ex As Exception
                    ' An error in either pass ends the export at that row; the message box reuses
                    ' the contact export's caption.
                    Verlaufsanzeige.Close()
                    MessageBox.Show(ex.Message, "Fehler EquusCRM Kontakte to Outlook", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    reader.Close()
                End Try
            Finally
                reader.Close()
                conn.Close()
            End Try
        Catch ex As Exception
            Verlaufsanzeige.Close()
            MessageBox.Show(ex.Message, "EquusCRM", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

End Class
