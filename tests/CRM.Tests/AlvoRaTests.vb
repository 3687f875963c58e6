Imports System.Reflection
Imports System.Text

''' <summary>
''' Das Hilfsprogramm AlvoRa. Die Lizenz des Stand-ins wird immer verweigert; die Tests setzen,
''' was eine gültige Lizenz in AlvoRa setzt (DatenbankID, AES_Key, AES_Salt der Standardinstanz), und
''' beginnen bei dem Code, den Emailabruf je Lizenztyp aufruft.
''' </summary>
Public Class AlvoRaTests

    ''' <summary>
    ''' Sender address and password that the Testmailserver is started with; the mail tests reuse
    ''' them for the Email row, for the EmpfangeEmails arguments and in the expected sender, so the
    ''' login and the assertions agree.
    ''' </summary>
    Private Const Absender As String = "stall@stall.test"
    Private Const Kennwort As String = "geheim"

    Public Sub New()
        ' xUnit makes a new instance of the test class for every test, so the preparation runs
        ' before each test.
        Testumgebung.Vorbereiten()
    End Sub

    ''' <summary>Die Standardinstanz AlvoRa dieses Threads mit den Werten einer gültigen SQLite-Lizenz</summary>
    Private Shared Function Hilfsprogramm(ByVal DB As Testdatenbank) As Global.AlvoRa.AlvoRa
        ' The form's default instance, which the class summary says is per thread; Schliessen sets
        ' it back to Nothing so that no values carry over into the next test on the same thread.
        Dim Fenster As Global.AlvoRa.AlvoRa = Global.AlvoRa.My.MyProject.Forms.AlvoRa
        Fenster.DatenbankID = DB.DatenbankID
        Fenster.AES_Key = Encoding.UTF8.GetBytes("Testschluessel")
        Fenster.AES_Salt = Encoding.UTF8.GetBytes("Testsalz")
        Return Fenster
    End Function

    Private Shared Sub Schliessen()
        Global.AlvoRa.My.MyProject.Forms.AlvoRa = Nothing
    End Sub

    Private Shared Function Datum(ByVal Tag As Date) As String
        Return Tag.ToString("dd.MM.yyyy")
    End Function

    Private Shared Function Unix(ByVal Tag As Date) As String
        ' The UNIX columns are filled with the program's own GetTimestamp, so the stored values
        ' match how the program itself converts a date.
        Return CStr(Global.AlvoRa.Funktionen.GetTimestamp(Tag))
    End Function

    Private Shared Function Nachricht(ByVal Von As String, ByVal An As String, ByVal Cc As String, ByVal Betreff As String) As Byte()
        ' The From, To and Cc headers decide the addresses the tests expect: the Cc is the second
        ' envelope recipient in the SMTP test, and it is a third address in the row fetched by
        ' POP3.
        Return Encoding.UTF8.GetBytes("From: " & Von & vbCrLf & "To: " & An & vbCrLf & "Cc: " & Cc & vbCrLf &
            "Subject: " & Betreff & vbCrLf & "Date: " & MimeKit.Utils.DateUtils.FormatDate(DateTimeOffset.Now) & vbCrLf &
            "MIME-Version: 1.0" & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf & vbCrLf & "Guten Tag" & vbCrLf)
    End Function

    Private Shared Function Protokoll(ByVal Fenster As Global.AlvoRa.AlvoRa) As String
        ' The ListBox entries are joined with line feeds, so one Assert.Contains can look for a
        ' message anywhere in the log.
        Return String.Join(vbLf, Fenster.ListBox1.Items.Cast(Of Object))
    End Function

    <Fact>
    Public Sub Monatlicher_Posten_wird_am_Faelligkeitstag_einmal_gebucht()
        Using DB = Testdatenbank.SQLite()
            Try
                Dim Fenster = Hilfsprogramm(DB)
                Dim Heute As Date = Date.Today
                ' Tag is today's day of the month, the start date lies two months back, the end
                ' date a year ahead and the last check three days back, so one booking is due
                ' today. The doubled quote in 'Box ''Sonne''' is SQL escaping and is stored as Box
                ' 'Sonne'.
                SQL("INSERT INTO Posten_Auto (ID_Kontakt, ID_Artikel, Postentext, Bruttobetrag, Rabatt_Flag, Tag, Monat, Datum, UNIXDatum, EndetDatum, EndetUNIXDatum, LastCheckDatum, LastCheckUNIXDatum, EquusUser) " &
                    "VALUES (7, 3, 'Box ''Sonne''', '350,00', 'N', @p0, '1', @p1, @p2, @p3, @p4, @p5, @p6, '1')",
                    CStr(Heute.Day), Datum(Heute.AddMonths(-2)), Unix(Heute.AddMonths(-2)), Datum(Heute.AddYears(1)), Unix(Heute.AddYears(1)), Datum(Heute.AddDays(-3)), Unix(Heute.AddDays(-3)))

                ' Emailabruf verbindet zuerst, dann bucht es
                Fenster.DBconnect()
                ' Each program call runs through Dialoge.Bedienen, and the test requires an empty
                ' result from it.
                Assert.Empty(Dialoge.Bedienen(Sub() Fenster.Auto_Posten_Buchung()))

                Dim Posten = Abfrage("SELECT * FROM Posten")
                Assert.Equal(1, Posten.Rows.Count)
                Assert.Equal("4", CStr(Posten.Rows(0)("Postentyp")))
                ' The expected text is the template text, two spaces, then the month without a
                ' leading zero, a slash and the year; in month 3 this is "Box 'Sonne'  3/"
                ' followed by the year.
                Assert.Equal("Box 'Sonne'  " & Heute.Month & "/" & Heute.Year, CStr(Posten.Rows(0)("Postentext")))
                Assert.Equal(Datum(Heute), CStr(Posten.Rows(0)("Datum")))
                Assert.Equal("350,00", CStr(Posten.Rows(0)("Bruttobetrag")))
                Assert.Equal("N", CStr(Posten.Rows(0)("Rabatt_Flag")))
                Assert.Equal("7", CStr(Posten.Rows(0)("ID_Kontakt")))
                ' LastCheckDatum moves to today, and this is the state in which the second run on
                ' the same day must find nothing due.
                Assert.Equal(Datum(Heute), CStr(Abfrage("SELECT LastCheckDatum FROM Posten_Auto").Rows(0)(0)))
                Assert.Contains("Automatische Posten wurden gebucht.", Protokoll(Fenster))

                ' Nächster Zyklus am selben Tag: nichts mehr fällig
                Assert.Empty(Dialoge.Bedienen(Sub() Fenster.Auto_Posten_Buchung()))
                ' Still one row, because a second run on the same day must not book again.
                Assert.Equal(1, Abfrage("SELECT * FROM Posten").Rows.Count)
                Assert.Contains("Die Posten wurden bereits gebucht.", Protokoll(Fenster))
            Finally
                ' This runs in Finally, so a failed assertion still releases the thread's default
                ' instance.
                Schliessen()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Email_im_Postausgang_wird_gesendet_und_verschoben()
        Using DB = Testdatenbank.SQLite(), Server As New Testmailserver(Absender, Kennwort)
            Try
                Dim Fenster = Hilfsprogramm(DB)
                Dim AES As New Global.AlvoRa.AEScrypt
                ' Ordner '-1' and Status '0' are the starting state of the row. After sending, the
                ' test expects '-2' and '2'. Host, user and password go in encrypted with
                ' CryptString. SMTP_SSL 'N' and the port come from the local test server.
                SQL("INSERT INTO Email (EquusUser, Server, Mailuser, Passwort, Port_SMTP, SMTP_SSL, Mailobject, Ordner, UNIXDatum, Betreff, Status) " &
                    "VALUES ('1', @p0, @p1, @p2, @p3, 'N', @p4, '-1', @p5, 'Rechnung', '0')",
                    AES.CryptString("127.0.0.1", "1"), AES.CryptString(Absender, "1"), AES.CryptString(Kennwort, "1"), CStr(Server.SmtpPort),
                    Nachricht(Absender, "Kunde <kunde@kunde.test>", "tierarzt@praxis.test", "Rechnung"), Unix(Date.Now))

                Assert.Empty(Dialoge.Bedienen(Sub() Fenster.SendeEmail()))

                Assert.Equal(1, Server.Eingang.Count)
                Assert.Equal(Absender, Server.Eingang(0).Absender)
                ' The envelope has the bare address of To, without its display name, followed by
                ' the Cc, in that order.
                Assert.Equal({"kunde@kunde.test", "tierarzt@praxis.test"}, Server.Eingang(0).Empfänger)
                Assert.Contains("Subject: Rechnung", Encoding.UTF8.GetString(Server.Eingang(0).Daten))
                Dim Email = Abfrage("SELECT Ordner, Status FROM Email")
                Assert.Equal("-2", CStr(Email.Rows(0)("Ordner")))
                Assert.Equal("2", CStr(Email.Rows(0)("Status")))
                Assert.Contains("Email 1 von 1 erfogreich gesendet", Protokoll(Fenster))
            Finally
                Schliessen()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Email_auf_dem_Server_wird_in_Tabelle_Email_abgeholt()
        Using DB = Testdatenbank.SQLite(), Server As New Testmailserver(Absender, Kennwort)
            Try
                Dim Fenster = Hilfsprogramm(DB)
                ' Postfach holds what the server offers over POP3: here a message from the
                ' customer to Absender.
                Server.Postfach.Add(Nachricht("Kunde <kunde@kunde.test>", Absender, "tierarzt@praxis.test", "Anfrage Box"))

                ' Emailabruf liest die aktiven Konten aus Email_Konto und ruft für jedes das private
                ' EmpfangeEmails mit den entschlüsselten Zugangsdaten auf
                Dim EmpfangeEmails As MethodInfo = GetType(Global.AlvoRa.AlvoRa).GetMethod("EmpfangeEmails", BindingFlags.Instance Or BindingFlags.NonPublic)
                ' Ergebnis is set inside the lambda, because the return value of Invoke must get
                ' out of Dialoge.Bedienen.
                Dim Ergebnis As Boolean
                ' Reflection is needed because EmpfangeEmails is private. The arguments are host,
                ' user, password, "1", the POP3 port as text and "N". The "1" is the value that
                ' assertion 415 expects in the EquusUser column.
                Assert.Empty(Dialoge.Bedienen(Sub() Ergebnis = CBool(EmpfangeEmails.Invoke(Fenster, New Object() {"127.0.0.1", Absender, Kennwort, "1", CStr(Server.Pop3Port), "N"}))))

                Assert.True(Ergebnis)
                Dim Email = Abfrage("SELECT * FROM Email")
                Assert.Equal(1, Email.Rows.Count)
                ' A fetched mail gets Ordner "0" and Status "0", unlike the "-1" and "-2" values
                ' used for outgoing mail in the test above.
                Assert.Equal("0", CStr(Email.Rows(0)("Ordner")))
                Assert.Equal("0", CStr(Email.Rows(0)("Status")))
                Assert.Equal("1", CStr(Email.Rows(0)("EquusUser")))
                Assert.Equal("Anfrage Box", CStr(Email.Rows(0)("Betreff")))
                Assert.Contains("kunde@kunde.test", CStr(Email.Rows(0)("Von")))
                Assert.Contains(Absender, CStr(Email.Rows(0)("Nach")))
                Assert.Contains("Subject: Anfrage Box", Encoding.UTF8.GetString(CType(Email.Rows(0)("Mailobject"), Byte())))
                ' Beim Abmelden löscht der Server die abgeholte Nachricht
                Assert.Empty(Server.Postfach)
                Assert.Contains("Email 1 von 1 übertragen.", Protokoll(Fenster))
            Finally
                Schliessen()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Verweigerte_Lizenz_beendet_den_Start_ohne_Warteschleife()
        Dim Fenster As New Global.AlvoRa.AlvoRa
        Try
            ' CheckLicence runs on a pool thread so that a call that never returns cannot block
            ' the test thread. Wait gives it ten seconds. The result must be False, since the
            ' licence is refused.
            Dim Prüfung = Task.Run(Function() Fenster.CheckLicence())
            Assert.True(Prüfung.Wait(10000), "CheckLicence kehrt nicht zurück")
            Assert.False(Prüfung.Result)
        Finally
            ' This form is created with New rather than as the default instance, so it is disposed
            ' directly instead of going through Schliessen.
            Fenster.Dispose()
        End Try
    End Sub

End Class
