''' <summary>
''' Upgrades an existing database schema and back-fills the address columns on invoices. DBUpdate
''' opens its own SQLite or MySQL connection, chosen by the Lizenztyp number. It then runs a fixed
''' sequence of table creations, column additions and default-value updates, and leaves its objects
''' in the shared conn, cmd and reader fields. Set_Rechnungsadresse instead gets two
''' connection/command pairs and the connection string from DBinterface through DBconnect. It reads
''' invoices over the first pair and writes over the second. DBconnect must run before any code that
''' uses conn2, cmd2 or DatenbankString.
''' </summary>
Public Class DB_Update
    ''' <summary>
    ''' Declared As Object so the same late-bound calls (ConnectionString, Open, CommandText,
    ''' ExecuteNonQuery) work whether a SQLite or a MySQL object is stored; VB resolves these
    ''' members at run time.
    ''' </summary>
    Dim conn As Object
    Dim cmd As Object
    Dim reader As Object

    ''' <summary>
    ''' Second set, used by Set_Rechnungsadresse for writes while the first set reads; only
    ''' DBconnect fills it.
    ''' </summary>
    Dim conn2 As Object
    Dim cmd2 As Object
    Dim reader2 As Object

    ''' <summary>
    ''' Copied from DBinterface by DBconnect; DBUpdate does not read it and uses its parameter
    ''' instead.
    ''' </summary>
    Dim DatenbankString As String
    ''' <summary>
    ''' Overwrites all six connection fields and DatenbankString with what a new DBinterface
    ''' returns. Nothing is opened here, so callers still set ConnectionString and call Open
    ''' themselves.
    ''' </summary>
    Function DBconnect()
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
    ''' Swaps conn and cmd for new SQLite objects that have no connection string and leaves reader
    ''' and the second set untouched; a caller must set ConnectionString and cmd.Connection before
    ''' use.
    ''' </summary>
    Function DBconnect_New_DATA()
        conn = New SQLite.SQLiteConnection
        cmd = New SQLite.SQLiteCommand
    End Function

    ''' <summary>
    ''' Applies the schema steps to the database named by DatenbankString_to_Update. Lizenztyp 0 or
    ''' 16 selects SQLite and 3, 4, 19 or 20 selects MySQL. Only the first few steps branch on it,
    ''' and everything after them sends the same SQL text to either engine. The fields conn, cmd and
    ''' reader keep this method's objects after it returns.
    ''' </summary>
    Function DBUpdate(DatenbankString_to_Update As String, Lizenztyp As Integer)
        ' Objects for both providers are created on every call; only the pair picked below is
        ' used.
        Dim Con_sql As New SQLite.SQLiteConnection
        Dim cmd_sql As New SQLite.SQLiteCommand
        Dim reader_sql As SQLite.SQLiteDataReader()

        Dim Con_my As New MySql.Data.MySqlClient.MySqlConnection
        Dim cmd_my As New MySql.Data.MySqlClient.MySqlCommand
        Dim reader_my As MySql.Data.MySqlClient.MySqlDataReader

        Dim Versionsflag As Boolean = False

        ' For any other Lizenztyp the fields keep their previous values; if neither DBconnect nor
        ' DBconnect_New_DATA has run they are Nothing and the next line throws before the Try, so
        ' the error reaches the caller.
        Select Case Lizenztyp
            Case 0, 16 'Lokale SQLite DATA
                conn = Con_sql
                cmd = cmd_sql
                reader = reader_sql
            Case 3, 4, 19, 20
                conn = Con_my
                cmd = cmd_my
                reader = reader_my
        End Select

        ' The command is bound to this connection once, so every later ExecuteNonQuery in the
        ' sequence goes through it.
        conn.ConnectionString = DatenbankString_to_Update
        cmd.Connection = conn

        ' The steps run strictly in this order. The first statement that throws, for example by
        ' creating a table or adding a column that already exists, jumps to the empty Catch. Every
        ' later step is then skipped without notice, and only Finally runs.
        Try
            conn.Open()

            ' 67108864 bytes is 64 × 1024 × 1024, that is 64 MiB.
            Select Case Lizenztyp
                Case 0, 16 'Lokale SQLite DATA

                    ' In this branch the text is only assigned; the next step replaces it before
                    ' any execute, so SQLite never receives this statement.
                    cmd.commandtext = "SET GLOBAL max_allowed_packet=67108864;"
                    Versionsflag = True

                Case 3, 4, 19, 20
                    ' SET GLOBAL needs a server privilege on MySQL; without it this throws and,
                    ' through the Catch, none of the schema steps below run.
                    cmd.commandtext = "SET GLOBAL max_allowed_packet=67108864;"
                    cmd.ExecuteNonQuery()
                    Versionsflag = True
            End Select

            ' Rebuilds Artikel_Buchung in one semicolon-joined command: it creates a new table,
            ' copies the rows, drops the old table and renames the copy.
            Select Case Lizenztyp
                Case 0, 16 'Lokale SQLite DATA
                    ' INSERT ... SELECT * matches columns by position, so the copy needs the
                    ' existing table to have exactly these nine columns in this order. The square
                    ' brackets are SQLite quoting, and the MySQL branch leaves them out.
                    cmd.CommandText = "CREATE TABLE [Artikel_Buchung_New](  [ID_Posten] INTEGER NOT NULL, [ID_Artikel] INTEGER NOT NULL, [Buchungsstatus] VARCHAR(1), [Buchungsart] VARCHAR(1), [Buchungsmenge] VARCHAR(20), [Buchungsgrund] VARCHAR(3), [EquusUser] VARCHAR(10), [Last_Change] VARCHAR(50), [ID_Rechnung] INTEGER);INSERT INTO Artikel_Buchung_New SELECT * FROM Artikel_Buchung;DROP TABLE Artikel_Buchung;ALTER TABLE Artikel_Buchung_New RENAME TO Artikel_Buchung;"
                    cmd.ExecuteNonQuery()
                    Versionsflag = True
                Case 3, 4, 19, 20
                    ' Same rebuild as the SQLite branch, with unquoted names for MySQL.
                    cmd.CommandText = "CREATE TABLE Artikel_Buchung_New( ID_Posten INTEGER NOT NULL, ID_Artikel INTEGER NOT NULL, Buchungsstatus VARCHAR(1), Buchungsart VARCHAR(1), Buchungsmenge VARCHAR(20), Buchungsgrund VARCHAR(3), EquusUser VARCHAR(10), Last_Change VARCHAR(50), ID_Rechnung INTEGER);INSERT INTO Artikel_Buchung_New SELECT * FROM Artikel_Buchung;DROP TABLE Artikel_Buchung;ALTER TABLE Artikel_Buchung_New RENAME TO Artikel_Buchung;"
                    cmd.ExecuteNonQuery()
                    Versionsflag = True
            End Select

            'TZahlung
            Select Case Lizenztyp
                ' Creates TZahlung with the same seven columns on both engines; amount and date
                ' are stored as text.
                Case 0, 16 'Lokale SQLite DATA
                    cmd.CommandText = "CREATE TABLE [TZahlung]( [ID] INTEGER NOT NULL, [Typ] VARCHAR(2), [Zahlinfo] text, [Betrag] VARCHAR(20), [Datum] VARCHAR(50), [EquusUser] VARCHAR(10), [Last_Change] VARCHAR(50));"
                    cmd.ExecuteNonQuery()
                    Versionsflag = True
                Case 3, 4, 19, 20
                    cmd.CommandText = "CREATE TABLE TZahlung( ID INTEGER NOT NULL, Typ VARCHAR(2), Zahlinfo text, Betrag VARCHAR(20), Datum VARCHAR(50), EquusUser VARCHAR(10), Last_Change VARCHAR(50));"
                    cmd.ExecuteNonQuery()
                    Versionsflag = True
            End Select

            ' From here on the same text goes to both engines. Each ALTER adds one column, and the
            ' UPDATE after it fills the existing rows so that they hold a value instead of NULL.
            cmd.CommandText = "Alter table Rechnung add ZahlBetrag VARCHAR(20);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Rechnung add TZ VARCHAR(1);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Every existing invoice gets 'N' in the new TZ column.
            cmd.CommandText = "Update Rechnung set TZ = 'N';"
            cmd.ExecuteNonQuery()
            Versionsflag = True


            'Update Decktaxe im Artikelstamm

            cmd.CommandText = "Alter table Artikel add Decktaxe VARCHAR(1);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Artikel set Decktaxe = 'N';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            'ZahlInfo Rechnung
            cmd.CommandText = "Alter table Rechnung add ZahlInfo text;Update Rechnung set ZahlInfo = ' ';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' ALTER and UPDATE share one command, so the single-space default is written as soon
            ' as the column exists.
            cmd.CommandText = "Alter table Posten add ZahlInfo text;Update Posten set ZahlInfo = ' ';"
            cmd.ExecuteNonQuery()
            Versionsflag = True


            cmd.CommandText = "Alter table Termine add InfoString text;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            'Rechnung RechnungTyp
            cmd.CommandText = "Alter table Rechnung add RechnungTyp Integer;"
            cmd.ExecuteNonQuery()
            Versionsflag = True
            ' '1' is passed as text although RechnungTyp is INTEGER; SQLite stores it as an
            ' integer through column affinity, and MySQL converts it on assignment.
            cmd.CommandText = "Update Rechnung set RechnungTyp = '1';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            'Termine_Trainer_id
            cmd.CommandText = "Alter table Termine add ID_Trainer Integer;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Termine set ID_Trainer = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Kontakt gets the same ID_Trainer column as Termine, again defaulting to 0; EquusUser
            ' then gets Trainer = 'N'.
            cmd.CommandText = "Alter table Kontakt add ID_Trainer Integer;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Kontakt set ID_Trainer = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table EquusUser add Trainer VARCHAR(1);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update EquusUser set Trainer = 'N';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            'Artikel_Mandant
            cmd.CommandText = "Alter table Artikel add ID_Mandant Integer;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' The following steps put Mandant 1 on every existing row of Artikel, Posten,
            ' Posten_Auto and Rechnung.
            cmd.CommandText = "Update Artikel set ID_Mandant = '1';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Posten add ID_Mandant Integer;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Posten set ID_Mandant = '1';"
            cmd.ExecuteNonQuery()
            Versionsflag = True


            cmd.CommandText = "Alter table Posten_Auto add ID_Mandant Integer;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Posten_Auto set ID_Mandant = '1';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Rechnung add ID_Mandant Integer;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Rechnung set ID_Mandant = '1';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Existing invoices start with Nummer 0 and, two steps later, Index_Flag '0'.
            cmd.CommandText = "Alter table Rechnung add Nummer Integer;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Rechnung set Nummer = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Rechnung add Index_Flag VARCHAR(1);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Rechnung set Index_Flag = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add ID_Reit Integer;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Mandant set ID_Reit = '1';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add ID_Aus Integer;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Mandant set ID_Aus = '1';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add Rech_Format text;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' '%' is the stored default for Rech_Format on every Mandant row.
            cmd.CommandText = "Update Mandant set Rech_Format = '%';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            'Lot Termine
            cmd.CommandText = "Alter table Termine add Lot VARCHAR(2);"
            cmd.ExecuteNonQuery()
            Versionsflag = True
            ' Lot is VARCHAR(2), so the default '1' is kept as text.
            cmd.CommandText = "Update Termine set Lot = '1';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            'Berechnen Posten

            cmd.CommandText = "Alter table Posten add Berechnen VARCHAR(1);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Update Posten set Berechnen = 'J';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            'Rabatt Posten
            cmd.CommandText = "Alter table Posten_Auto add Rabattsatz VARCHAR(10);Alter table Posten_Auto add Kostenstelle VARCHAR(10);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Posten add Rabattsatz VARCHAR(10);Alter table Posten add Kostenstelle VARCHAR(10);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Adds six columns to Posten_Auto in one command; the next command adds the same six
            ' to Posten, so the two tables keep matching columns.
            cmd.CommandText = "Alter table Posten_Auto add Bruttoeinzel VARCHAR(10);Alter table Posten_Auto add Nettobetrag VARCHAR(10);Alter table Posten_Auto add Nettoeinzel VARCHAR(10);Alter table Posten_Auto add RBBrutto_gesamt VARCHAR(10);Alter table Posten_Auto add RBNetto_gesamt VARCHAR(10);Alter table Posten_Auto add Rabatt_Flag VARCHAR(1);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Posten add Bruttoeinzel VARCHAR(10);Alter table Posten add Nettobetrag VARCHAR(10);Alter table Posten add Nettoeinzel VARCHAR(10);Alter table Posten add RBBrutto_gesamt VARCHAR(10);Alter table Posten add RBNetto_gesamt VARCHAR(10);Alter table Posten add Rabatt_Flag VARCHAR(1);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Sets the discount defaults on both item tables. The same command also sets SB8 =
            ' '100' on Kontakt rows whose Status compares below '2'.
            cmd.CommandText = "Update Posten_Auto set Rabatt_Flag = 'B';Update Posten set Rabatt_Flag = 'B';Update Posten_Auto set Rabattsatz = '0';Update Posten set Rabattsatz = '0';Update Kontakt set SB8 = '100' where Status <'2';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' For the same Status rows, SB6 = 'DE' set here is overwritten with '0' by the
            ' Vertragsvorlage step further down, so after a full run those rows hold '0'.
            cmd.CommandText = "Update Kontakt set SB6 = 'DE' where Status <'2';Update Kontakt set SB7 = '0' where Status <'2';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            '-----------------------------------------------------------------------------
            ' Usertypdefinierte Dokumentenvorlagen
            '-----------------------------------------------------------------------------
            Select Case Lizenztyp
                ' Vertragsvorlage needs engine-specific auto-numbering: AUTOINCREMENT for SQLite
                ' and AUTO_INCREMENT for MySQL.
                Case 0, 16
                    cmd.CommandText = "CREATE TABLE [Vertragsvorlage] ([ID_VV] Integer PRIMARY KEY AUTOINCREMENT Not NULL, [Typ] VARCHAR(10),[Bezeichnung] text, [Vertragstext] text, [EquusUser] VARCHAR(10),[Last_Change] VARCHAR(50));Update Kontakt set SB6 = '0' where Status <'2';Update Kontakt set SB7 = '0' where Status <'2';"
                    cmd.ExecuteNonQuery()
                    Versionsflag = True
                Case 3, 4, 19, 20
                    cmd.CommandText = "CREATE TABLE Vertragsvorlage (ID_VV Integer PRIMARY KEY AUTO_INCREMENT Not NULL, Typ VARCHAR(10),Bezeichnung text, Vertragstext text, EquusUser VARCHAR(10), Last_Change VARCHAR(50));Update Kontakt set SB6 = '0' where Status <'2';Update Kontakt set SB7 = '0' where Status <'2';"
                    cmd.ExecuteNonQuery()
                    Versionsflag = True
            End Select

            'Zusatzinfos zu Termin in Kontakt_Termine
            cmd.CommandText = "Alter table Kontakt_Termine add Bemerkung TEXT;update Kontakt_Termine set Bemerkung = ' ';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Two ALTER/UPDATE pairs in one command add SB1A and SB2A and fill each with a single
            ' space.
            cmd.CommandText = "Alter table Kontakt add SB1A TEXT;update Kontakt set SB1A = ' ';Alter table Kontakt add SB2A TEXT;update Kontakt set SB2A = ' ';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            'Lizenzen
            Select Case Lizenztyp
                ' Lizenz has two VARCHAR(100) columns and is quoted per engine, like the tables
                ' above.
                Case 0, 16
                    cmd.CommandText = "CREATE TABLE [Lizenz]([ProcID] VARCHAR(100),[Lizenz] VARCHAR(100));"
                    cmd.ExecuteNonQuery()
                    Versionsflag = True
                Case 3, 4, 19, 20
                    cmd.CommandText = "CREATE TABLE Lizenz(ProcID VARCHAR(100),Lizenz VARCHAR(100));"
                    cmd.ExecuteNonQuery()
                    Versionsflag = True
            End Select

            ' Inserts the rates '5' and '16' as text into MWST_Satz. The rows '0', '7' and '19'
            ' come from a later step that creates and seeds the same table.
            cmd.CommandText = "Alter table Rechnung_MWST add Test1 varchar(1);INSERT INTO Rechnung_MWST (MWST_Satz) VALUES ('5');INSERT INTO Rechnung_MWST (MWST_Satz) VALUES ('16');"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' '0,00' uses a comma as the decimal separator and is stored as text, so code parsing
            ' Betrag needs a culture that reads the comma as the decimal point.
            cmd.CommandText = "Alter table Boxen add Betrag varchar(10);update Boxen set Betrag = '0,00';"
            cmd.ExecuteNonQuery()
            Versionsflag = True


            cmd.CommandText = "Alter table Mandant add SK_Reitstunde varchar(10);Alter table Mandant add SK_Ausbildung varchar(10);"
            cmd.ExecuteNonQuery()
            Versionsflag = True
            cmd.CommandText = "update Mandant set SK_Reitstunde= ' ';update Mandant set SK_Ausbildung = ' ';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Adds five Futter columns and PlugInString to Kontakt in one command; the next
            ' command fills all six with a single space.
            cmd.CommandText = "Alter table Kontakt add Futter_1 TEXT;Alter table Kontakt add Futter_2 TEXT;Alter table Kontakt add Futter_3 TEXT;Alter table Kontakt add Futter_4 TEXT;Alter table Kontakt add Futter_5 TEXT;Alter table Kontakt add PlugInString TEXT;"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "update Kontakt set PlugInString = ' ';update Kontakt set Futter_1 = ' ';update Kontakt set Futter_2 = ' ';update Kontakt set Futter_3 = ' ';update Kontakt set Futter_4 = ' ';update Kontakt set Futter_5 = ' ';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            'Boxen_Einstreuart
            cmd.CommandText = "CREATE TABLE [Boxen_Einstreuart]([ID] Integer PRIMARY KEY AUTOINCREMENT Not NULL, [Wert] VARCHAR(100),[EquusUser] VARCHAR(50));"
            ' The table is created before its seed, so on a fresh SQLite table the six inserts
            ' that follow get IDs 1 to 6 in order.
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "INSERT INTO Boxen_Einstreuart (Wert) VALUES ('Holzspäne');INSERT INTO Boxen_Einstreuart (Wert) VALUES ('Stroh');INSERT INTO Boxen_Einstreuart (Wert) VALUES ('Strohpellets');INSERT INTO Boxen_Einstreuart (Wert) VALUES ('Holzpellets');INSERT INTO Boxen_Einstreuart (Wert) VALUES ('Einstreu');INSERT INTO Boxen_Einstreuart (Wert) VALUES ('Hanfspäne');"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Boxenplan has no primary key, so several rows may share a Boxen_ID.
            cmd.CommandText = "CREATE TABLE [Boxenplan]([Boxen_ID] INTEGER, [X] INTEGER, [Y] INTEGER, [Control_ID] INTEGER, [Boxen_Kat_ID] INTEGER, [Rotation] INTEGER, [Einstreu] VARCHAR(50));"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' X and Y on Boxen_Kat are varchar(5), unlike the INTEGER X and Y in Boxenplan.
            cmd.CommandText = "Alter table Boxen_Kat add X varchar(5);Alter table Boxen_Kat add Y varchar(5);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Posten_Auto add SKNR varchar(12);update Posten_Auto set SKNR = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True
            ' Besides adding SKNR to Posten, this command resets SB1 to '0' on every Kontakt row,
            ' not only on new ones.
            cmd.CommandText = "Alter table Posten add SKNR varchar(12);update Posten set SKNR = '0';update Kontakt set SB1 = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Posten_Auto add ID_Pferd INTEGER;update Posten_Auto set ID_Pferd = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Posten add ID_Pferd INTEGER;update Posten set ID_Pferd = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Both new Kontakt flags default to 'N'.
            cmd.CommandText = "Alter table Kontakt add RV_Mitglied varchar(1);update Kontakt set RV_Mitglied = 'N';Alter table Kontakt add Ermaessigt varchar(1);update Kontakt set Ermaessigt = 'N';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Termine add ID_Ressource INTEGER;update Termine set ID_Ressource = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Termine add RV INTEGER;update Termine set RV = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "CREATE TABLE [Reitvorlage] ([ID_RV] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,[Bezeichnung] VARCHAR(255),[P1] VARCHAR(10),[P2] VARCHAR(10),[P3] VARCHAR(10),[P4] VARCHAR(10),[Anzahl] INTEGER, [Typ] VARCHAR(5),[EquusUser] VARCHAR(10),[Last_Change] VARCHAR(50));"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Adds five columns to Termine in one command. The numeric ones start at 0, and
            ' S_Enddatum gets a fixed dd.mm.yyyy text date, which sorts as text and not in date
            ' order.
            cmd.CommandText = "Alter table Termine add Root INTEGER;update Termine set Root = '0';Alter table Termine add S_Rythmus INTEGER;update Termine set S_Rythmus = '0';Alter table Termine add S_Anzahl INTEGER;update Termine set S_Anzahl = '0';Alter table Termine add S_Anzahl_Termine INTEGER;update Termine set S_Anzahl_Termine = '0';Alter table Termine add S_Enddatum varchar(20);update Termine set S_Enddatum = '01.01.2017';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Kontakt add R INTEGER;update Kontakt set R = '0';Alter table Kontakt add G INTEGER;update Kontakt set G = '0';Alter table Kontakt add B INTEGER;update Kontakt set B = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Posten_Auto add Zahlart varchar(2);update Posten_Auto set Zahlart = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Posten add ME varchar(15);update Posten set ME = ' ';Alter table Posten_Auto add ME varchar(15);update Posten_Auto set ME = ' ';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' The defaults are the standard unencrypted ports, 110 for POP3 and 25 for SMTP, with
            ' both SSL flags 'N'; the next step gives Email_Konto the same four columns.
            cmd.CommandText = "Alter table Email add Port_POP varchar(5);update Email set Port_POP = '110';Alter table Email add Port_SMTP varchar(5);update Email set Port_SMTP = '25';Alter table Email add POP_SSL varchar(1);update Email set POP_SSL = 'N';Alter table Email add SMTP_SSL varchar(1);update Email set SMTP_SSL = 'N';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Email_Konto add Port_POP varchar(5);update Email_Konto set Port_POP = '110';Alter table Email_Konto add Port_SMTP varchar(5);update Email_Konto set Port_SMTP = '25';Alter table Email_Konto add POP_SSL varchar(1);update Email_Konto set POP_SSL = 'N';Alter table Email_Konto add SMTP_SSL varchar(1);update Email_Konto set SMTP_SSL = 'N';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            Versionsflag = True


            ' These four invoice-address columns start as a single space; Set_Rechnungsadresse
            ' fills them later from the contacts.
            cmd.CommandText = "Alter table Rechnung add Rech_Firma Text;update Rechnung set Rech_Firma = ' ';Alter table Rechnung add Rech_Namen Text;update Rechnung set Rech_Namen = ' ';Alter table Rechnung add Rech_Strasse Text;update Rechnung set Rech_Strasse = ' ';Alter table Rechnung add Rech_PLZ_Ort Text;update Rechnung set Rech_PLZ_Ort = ' '"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Once ID_Rechnung is present, Artikel_Buchung has the nine columns that the rebuild
            ' at the start of this method copies.
            cmd.CommandText = "Alter table Artikel_Buchung add ID_Rechnung INTEGER;update Artikel_Buchung set ID_Rechnung = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table DMS_Art add Root varchar(5);update DMS_Art set Root = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Email_Ordner rows get Root '-4' as text, while DMS_Art above gets '0'.
            cmd.CommandText = "Alter table Email_Ordner add Root varchar(5);update Email_Ordner set Root = '-4';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Creates Artikel_Buchung with ID_Posten as primary key. In the same command it adds
            ' ID_Artikel, defaulting to 0, to both Posten and Posten_Auto.
            cmd.CommandText = "CREATE TABLE [Artikel_Buchung] ([ID_Posten] INTEGER NOT NULL PRIMARY KEY,[ID_Artikel] INTEGER NOT NULL,[Buchungsstatus]VARCHAR(1),[Buchungsart]VARCHAR(1),[Buchungsmenge]VARCHAR(20),[Buchungsgrund]VARCHAR(3),[EquusUser] VARCHAR(10),[Last_Change] VARCHAR(50));Alter table Posten_Auto add ID_Artikel INTEGER; update Posten_Auto set ID_Artikel = '0';Alter table Posten add ID_Artikel INTEGER; update Posten set ID_Artikel = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Kontakt add Lieferant varchar(1);update Kontakt set Lieferant = 'N';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' The last statement clears Briefanrede on every Kontakt row, existing values
            ' included.
            cmd.CommandText = "Alter table Rechnung add RL varchar(1);update Rechnung set RL = 'N';update Kontakt set Briefanrede = '';"
            cmd.ExecuteNonQuery()
            Versionsflag = True


            ' Article master table; prices, stock levels and order sizes are all text columns.
            cmd.CommandText = "CREATE TABLE [Artikel] ([ID_Artikel] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,[ID_Kontakt] INTEGER,[Bezeichnung_kurz] VARCHAR(255),[Bezeichnung_lang] text, [VK_Brutto] VARCHAR(10), [MwstSatz] VARCHAR(3), [Warengruppe] INTEGER, [Lagerbestand] VARCHAR(50), [ME] VARCHAR(50), [EK_Brutto] VARCHAR(10), [VP_Einheit] VARCHAR(10), [Lieferant] INTEGER, [MinBestand] VARCHAR(50), [MaxBestand] VARCHAR(50), [Bestandskontrolle] VARCHAR(1), [Losgroesse_EK] VARCHAR(50), [EquusUser] VARCHAR(10),[Last_Change] VARCHAR(50));"
            cmd.ExecuteNonQuery()
            Versionsflag = True
            cmd.CommandText = "CREATE TABLE [Artikel_Warengruppe] ([ID] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,[Warengruppe] VARCHAR(255),[EquusUser] VARCHAR(10));"
            cmd.ExecuteNonQuery()
            Versionsflag = True
            cmd.CommandText = "Alter table Mandant add BlankoHeader varchar(1);update Mandant set BlankoHeader = 'N';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add BlankoFooter varchar(1);update Mandant set BlankoFooter = 'N';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' ID_Posten is VARCHAR(25) here, unlike the INTEGER ID_Posten in the other tables.
            cmd.CommandText = "CREATE TABLE [Posten_Quittung] ([ID_Quittung] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,[ID_Posten] VARCHAR(25));"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "CREATE TABLE [Rechnung_Lieferart] ([ID_Lieferart] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,[Lieferart] VARCHAR(100));"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Seeds six delivery types; on a fresh table they get IDs 1 to 6 in this order.
            cmd.CommandText = "insert into Rechnung_Lieferart(Lieferart) values ('keine');insert into Rechnung_Lieferart(Lieferart) values ('Selbstabholung');insert into Rechnung_Lieferart(Lieferart) values ('Frei Haus');insert into Rechnung_Lieferart(Lieferart) values ('Paketdienst');insert into Rechnung_Lieferart(Lieferart) values ('Kurierdienst');insert into Rechnung_Lieferart(Lieferart) values ('Spedition');"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table EquusUser add Telefon varchar(10);update EquusUser set Telefon = ' ';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table EquusUser add Email varchar(10);update EquusUser set Email = ' ';"
            cmd.ExecuteNonQuery()
            Versionsflag = True


            ' The three image blob columns on Mandant get no default update, so existing rows hold
            ' NULL in them.
            cmd.CommandText = "Alter table Mandant add Bild_Header blob"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add Bild_Footer blob"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add Bild_Boxenschild blob"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add Internet varchar(50);update Mandant set Internet = '';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Each date is stored twice, as text and as a UNIX value in a VARCHAR(20) column.
            cmd.CommandText = "CREATE TABLE [Rechnung] ([ID_Rechnung] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,[ID_Kontakt] INTEGER,[Rechnungsnummer] VARCHAR(50),[Rechnungsdatum] VARCHAR(50),[RechnungsdatumUNIX] VARCHAR(20),[Bezahldatum] VARCHAR(50),[BezahldatumUNIX] VARCHAR(20),[DatumFaellig] VARCHAR(50),[DatumFaelligUNIX] VARCHAR(20),[Zahlart] VARCHAR(5),[Status] VARCHAR(2),[Mahnstufe] INTEGER,[Mahndatum] VARCHAR(50),[MahndatumUNIX] VARCHAR(20),[Gebucht] VARCHAR(2),[Skontosatz] VARCHAR(3),[Skontotage] VARCHAR(3),[Nettotage] VARCHAR(3),[Bemerkung] text,[Einleitung] text,[Briefanrede] text,[Lieferart] VARCHAR(3),[EquusUser] VARCHAR(10),[Last_Change] VARCHAR(50));"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' ID_Posten is the primary key, so each line item maps to at most one ID_Rechnung in
            ' this table.
            cmd.CommandText = "CREATE TABLE [Rechnung_Posten] ([ID_Posten] INTEGER NOT NULL PRIMARY KEY,[ID_Rechnung] INTEGER NOT NULL);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add Skonto_Tage varchar(10);update Mandant set Skonto_Tage = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add Skonto_Satz varchar(10);update Mandant set Skonto_Satz = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add Netto_Tage varchar(10);update Mandant set Netto_Tage = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Menge = '1' is written twice in this command; the second update changes no values.
            cmd.CommandText = "Alter table Posten_Auto add Menge varchar(5);update Posten_Auto set Menge = '1';update Posten_Auto set Menge = '1';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Posten add Menge varchar(5);update Posten set Menge = '1';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add MWST_RS varchar(3);update Mandant set MWST_RS = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add MWST_RK varchar(3);update Mandant set MWST_RK = '0';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add HIT varchar(50);update Mandant set HIT = '';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Zahlart is VARCHAR without a length, which SQLite accepts as a text column.
            cmd.CommandText = "CREATE TABLE [Rechnung_Zahlart] ([ID_Zahlart] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,[Zahlart] VARCHAR);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Five payment types; on a fresh table the IDs run from 1 to 5 in this order, starting
            ' with 'ohne Bezahlung'.
            cmd.CommandText = "insert into Rechnung_Zahlart(Zahlart) values ('ohne Bezahlung');insert into Rechnung_Zahlart(Zahlart) values ('Barzahlung');insert into Rechnung_Zahlart(Zahlart) values ('Überweisung');insert into Rechnung_Zahlart(Zahlart) values ('Lastschrift');insert into Rechnung_Zahlart(Zahlart) values ('Scheck');"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "CREATE TABLE [Rechnung_MWST] ([ID_MWST] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,[MWST_Satz] VARCHAR(10));"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' The rates go in as the text values '0', '7' and '19'.
            cmd.CommandText = "insert into Rechnung_MWST(MWST_Satz) values ('0');insert into Rechnung_MWST(MWST_Satz) values ('7');insert into Rechnung_MWST(MWST_Satz) values ('19');"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add Onlineupdate varchar(1);update Mandant set Onlineupdate = 'J';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Email_Intervall defaults to '5', stored as text.
            cmd.CommandText = "Alter table Mandant add Email_Intervall varchar(10);update Mandant set Email_Intervall = '5';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Kontakt add Bemerkung2 text;update Kontakt set Bemerkung2 = '';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Mandant add einstellervertrag text;update Mandant set einstellervertrag = '';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            ' Reminder is added and filled by two separate commands; the Outlook column below
            ' follows the same pattern with the default 'J'.
            cmd.CommandText = "Alter table Termine add Reminder varchar(1);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "update Termine set Reminder = 'N';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "Alter table Kontakt add Outlook varchar(1);"
            cmd.ExecuteNonQuery()
            Versionsflag = True

            cmd.CommandText = "update Kontakt set Outlook = 'J';"
            cmd.ExecuteNonQuery()
            Versionsflag = True

        Catch ex As Exception
        Finally
            ' Runs whether the sequence finished or stopped at a failing step, so the connection
            ' is closed on both paths.
            conn.Close()
        End Try
        If Versionsflag = True Then
        End If
    End Function
    ''' <summary>
    ''' Copies four address values from each invoice's contact into the Rech_* columns of Rechnung.
    ''' Returns True after every row is processed and False on a SQLiteException. Any other
    ''' exception reaches the caller after Finally closes conn.
    ''' </summary>
    Function Set_Rechnungsadresse() As Boolean
        ' Must come first, because it fills conn, cmd, conn2, cmd2 and DatenbankString, all of
        ' which are used below.
        DBconnect()

        Dim KontaktID As String
        Dim Reader_KontaktID As Boolean
        Dim ID_Rechnung As String

        Dim KI As New KontaktInfo

        Try
            ' Both connections get this same string, so the reads and the writes go to one
            ' database.
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()

            Dim SQL_String As String = "Select ID_Kontakt,ID_Rechnung from Rechnung;"
            cmd.CommandText = SQL_String

            ' The rows are read into a table first, so conn holds no read lock on a SQLite file
            ' while the second connection writes.
            Dim Rechnungen As New DataTable
            ' Load consumes the reader from cmd, and CreateDataReader then walks the in-memory
            ' copy; from here on the reader field refers to that copy, not to a database reader.
            Rechnungen.Load(cmd.ExecuteReader)
            reader = Rechnungen.CreateDataReader
            ' With no invoices the loop is skipped and the method still returns True.
            Reader_KontaktID = reader.HasRows
            If Reader_KontaktID = True Then
                Do While reader.Read = True
                    ' reader.Item returns Object; a NULL ID_Kontakt arrives as DBNull, and
                    ' converting it to String raises InvalidCastException, which the
                    ' SQLiteException handler does not catch.
                    KontaktID = reader.Item("ID_Kontakt")
                    ID_Rechnung = reader.Item("ID_Rechnung")

                    ' Each update runs on the second connection. That connection is opened and
                    ' closed once per invoice row.
                    conn2.ConnectionString = DatenbankString
                    cmd2.Connection = conn2
                    ' The WHERE clause matches on ID_Kontakt, so each row read updates every
                    ' invoice of that contact. For example, a contact with three invoices has the
                    ' same four values written to all three rows, three times.
                    cmd2.CommandText = "Update Rechnung set Rech_Firma = @Rech_Firma, Rech_Namen = @Rech_Namen, Rech_Strasse = @Rech_Strasse, Rech_PLZ_Ort = @Rech_PLZ_Ort where ID_Kontakt = @ID_Kontakt ;"
                    ' cmd2 is reused for every row, so its parameters are cleared first; otherwise
                    ' each pass would add another set with the same names.
                    cmd2.Parameters.Clear()
                    ' Each of the four Get_Kontakt_* calls on KI runs once per invoice row, with
                    ' the contact ID as text.
                    cmd2.Parameters.AddWithValue("@Rech_Firma", KI.Get_Kontakt_Firma(KontaktID))
                    cmd2.Parameters.AddWithValue("@Rech_Namen", KI.Get_Kontakt_Namen(KontaktID))
                    cmd2.Parameters.AddWithValue("@Rech_Strasse", KI.Get_Kontakt_Strasse(KontaktID))
                    cmd2.Parameters.AddWithValue("@Rech_PLZ_Ort", KI.Get_Kontakt_PLZ_Ort(KontaktID))
                    cmd2.Parameters.AddWithValue("@ID_Kontakt", KontaktID)
                    ' conn2 is opened only after the parameters are set and is closed right after
                    ' the update.
                    conn2.Open()
                    cmd2.ExecuteNonQuery()
                    conn2.Close()
                Loop

            End If

            ' Closes the table's reader only on success; Finally closes conn either way.
            reader.Close()
            Set_Rechnungsadresse = True
        Catch ex As SQLite.SQLiteException
            ' The user sees the error text in a warning box, and the method then returns False.
            MessageBox.Show(ex.Message, "Fehler: Klasse DB_Update - Set_SetRechnungsadresse", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Set_Rechnungsadresse = False
        Finally
            ' conn is closed here on every path, while conn2 is closed inside the loop after each
            ' update.
            conn.Close()
        End Try

    End Function

End Class
