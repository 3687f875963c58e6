-- NEW_DATA: the template database. The build makes NEW_DATA.db3 next to CRM.exe from this file
-- (target NEW_DATA in CRM.vbproj). DB_Konfiguration_SQLite copies NEW_DATA.db3 as a new database,
-- DB_Copy rebuilds these tables on a MySQL/MariaDB or SQL Server from its sqlite_master, and
-- MDI_Load runs DB_Update over it.
--
-- One text for SQLite and MariaDB: identifiers in [brackets] (DB_Copy turns them into `backticks`),
-- INTEGER (DB_Copy: int), BLOB in capitals (DB_Copy: longblob), AUTOINCREMENT (DB_Copy:
-- AUTO_INCREMENT). The only SQLite-only words are PRAGMA and BEGIN/COMMIT below; DB_Copy reads the
-- CREATE TABLE texts alone. No comments inside a CREATE TABLE: sqlite_master keeps the text as written.
--
-- The key column comes first wherever the code reads a new ID with ExecuteScalar of "select *".
-- Amounts, dates and flags are text as the code writes them ('12,50', 'dd.MM.yyyy', 'J'/'N',
-- UNIX seconds); text columns default to '' (or the value DB_Update gives old rows), because the
-- code reads them straight into strings.
-- Artikel_Buchung has exactly the nine columns DB_Update copies with "INSERT ... SELECT *"; every
-- column DB_Update adds later with ALTER TABLE is here already, so on a database made from this
-- template DB_Update rebuilds Artikel_Buchung and stops at CREATE TABLE TZahlung (exists).

PRAGMA encoding = 'UTF-8';
BEGIN TRANSACTION;

CREATE TABLE [Artikel] (
  [ID_Artikel] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [ID_Mandant] INTEGER DEFAULT 1,
  [ID_Kontakt] INTEGER DEFAULT 0,
  [Bezeichnung_kurz] VARCHAR(255) DEFAULT '',
  [Bezeichnung_lang] TEXT DEFAULT '',
  [VK_Brutto] VARCHAR(20) DEFAULT '0,00',
  [MwstSatz] VARCHAR(10) DEFAULT '0',
  [Warengruppe] INTEGER DEFAULT 0,
  [Lagerbestand] VARCHAR(50) DEFAULT '0',
  [ME] VARCHAR(50) DEFAULT '',
  [EK_Brutto] VARCHAR(20) DEFAULT '0,00',
  [VP_Einheit] VARCHAR(20) DEFAULT '',
  [Lieferant] INTEGER DEFAULT 0,
  [MinBestand] VARCHAR(50) DEFAULT '0',
  [MaxBestand] VARCHAR(50) DEFAULT '0',
  [Bestandskontrolle] VARCHAR(1) DEFAULT 'N',
  [Losgroesse_EK] VARCHAR(50) DEFAULT '1',
  [Decktaxe] VARCHAR(1) DEFAULT 'N',
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [Artikel_Buchung] (
  [ID_Posten] INTEGER NOT NULL,
  [ID_Artikel] INTEGER NOT NULL,
  [Buchungsstatus] VARCHAR(1),
  [Buchungsart] VARCHAR(1),
  [Buchungsmenge] VARCHAR(20),
  [Buchungsgrund] VARCHAR(3),
  [EquusUser] VARCHAR(10),
  [Last_Change] VARCHAR(50),
  [ID_Rechnung] INTEGER DEFAULT 0);

CREATE TABLE [Artikel_Warengruppe] (
  [ID] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Warengruppe] VARCHAR(255) DEFAULT '',
  [EquusUser] VARCHAR(10) DEFAULT '');

CREATE TABLE [Boxen] (
  [ID_Boxen] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Bezeichnung] VARCHAR(255) DEFAULT '',
  [Box_Kategorie] INTEGER DEFAULT 0,
  [Betrag] VARCHAR(20) DEFAULT '0,00');

CREATE TABLE [Boxen_Belegung] (
  [ID_Belegung] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [ID_Boxen] INTEGER DEFAULT 0,
  [ID_Kontakt] INTEGER DEFAULT 0,
  [Anfang] VARCHAR(50) DEFAULT '',
  [AnfangUNIX] VARCHAR(20) DEFAULT '',
  [Ende] VARCHAR(50) DEFAULT '',
  [EndeUNIX] VARCHAR(20) DEFAULT '');

CREATE TABLE [Boxen_Einstreuart] (
  [ID] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Wert] VARCHAR(100) DEFAULT '',
  [EquusUser] VARCHAR(50) DEFAULT '');

CREATE TABLE [Boxen_Kat] (
  [ID] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Wert] VARCHAR(255) DEFAULT '',
  [X] VARCHAR(5) DEFAULT '0',
  [Y] VARCHAR(5) DEFAULT '0');

CREATE TABLE [Boxenplan] (
  [Boxen_ID] INTEGER,
  [X] INTEGER,
  [Y] INTEGER,
  [Control_ID] INTEGER,
  [Boxen_Kat_ID] INTEGER,
  [Rotation] INTEGER DEFAULT 0,
  [Einstreu] VARCHAR(50) DEFAULT '');

CREATE TABLE [DMS] (
  [ID_DMS] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Datum] VARCHAR(50) DEFAULT '',
  [UNIXTime] VARCHAR(20) DEFAULT '',
  [Titel] TEXT DEFAULT '',
  [Beschreibung] TEXT DEFAULT '',
  [ID_Art] INTEGER DEFAULT 0,
  [ID_Richtung] INTEGER DEFAULT 1,
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [DMS_Art] (
  [ID_Art] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Art] VARCHAR(255) DEFAULT '',
  [Root] VARCHAR(5) DEFAULT '0');

CREATE TABLE [DMS_Kontakt] (
  [ID_DMS] INTEGER NOT NULL,
  [ID_Kontakt] INTEGER NOT NULL);

CREATE TABLE [DMS_Richtung] (
  [ID_Richtung] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Richtung] VARCHAR(100) DEFAULT '');

CREATE TABLE [Dokument] (
  [ID_Doku] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [ID_DMS] INTEGER DEFAULT 0,
  [Doku] BLOB);

CREATE TABLE [Email] (
  [ID_Email] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Server] TEXT DEFAULT '',
  [Mailuser] TEXT DEFAULT '',
  [Passwort] TEXT DEFAULT '',
  [Port_SMTP] VARCHAR(5) DEFAULT '25',
  [SMTP_SSL] VARCHAR(1) DEFAULT 'N',
  [Port_POP] VARCHAR(5) DEFAULT '110',
  [POP_SSL] VARCHAR(1) DEFAULT 'N',
  [Attachment] VARCHAR(10) DEFAULT '0',
  [Mark] VARCHAR(2) DEFAULT '0',
  [Mailobject] BLOB,
  [Ordner] VARCHAR(10) DEFAULT '0',
  [Datum] VARCHAR(50) DEFAULT '',
  [UNIXDatum] VARCHAR(20) DEFAULT '',
  [Von] TEXT DEFAULT '',
  [Nach] TEXT DEFAULT '',
  [Betreff] TEXT DEFAULT '',
  [Groesse] VARCHAR(20) DEFAULT '',
  [Status] VARCHAR(2) DEFAULT '0',
  [Priority] VARCHAR(20) DEFAULT '');

CREATE TABLE [Email_Konto] (
  [ID_Konto] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [MailName] TEXT DEFAULT '',
  [Kontoname] TEXT DEFAULT '',
  [Popserver] TEXT DEFAULT '',
  [Smtpserver] TEXT DEFAULT '',
  [Mailuser] TEXT DEFAULT '',
  [Passwort] TEXT DEFAULT '',
  [Port_POP] VARCHAR(5) DEFAULT '110',
  [Port_SMTP] VARCHAR(5) DEFAULT '25',
  [POP_SSL] VARCHAR(1) DEFAULT 'N',
  [SMTP_SSL] VARCHAR(1) DEFAULT 'N',
  [Standard] VARCHAR(1) DEFAULT 'N',
  [Status] VARCHAR(1) DEFAULT 'J',
  [EquusUser] VARCHAR(10) DEFAULT '');

CREATE TABLE [Email_Ordner] (
  [ID_Ordner] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Bezeichnung] VARCHAR(255) DEFAULT '',
  [Root] VARCHAR(5) DEFAULT '-4',
  [EquusUser] VARCHAR(10) DEFAULT '');

CREATE TABLE [Email_Signatur] (
  [ID_Signatur] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Name] VARCHAR(255) DEFAULT '',
  [Signatur] TEXT DEFAULT '',
  [Standard] VARCHAR(1) DEFAULT 'N',
  [EquusUser] VARCHAR(10) DEFAULT '');

CREATE TABLE [EquusUser] (
  [ID_User] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Nachname] VARCHAR(255) DEFAULT '',
  [Vorname] VARCHAR(255) DEFAULT '',
  [Kurzzeichen] VARCHAR(50) DEFAULT '',
  [Passwort] TEXT DEFAULT '',
  [Rechte] TEXT DEFAULT '',
  [RL] VARCHAR(1) DEFAULT 'N',
  [Trainer] VARCHAR(1) DEFAULT 'N',
  [LogInFlag] VARCHAR(1) DEFAULT 'N',
  [DatumAnfang] VARCHAR(50) DEFAULT '',
  [DatumAnfangUNIX] VARCHAR(20) DEFAULT '',
  [DatumEnde] VARCHAR(50) DEFAULT '',
  [DatumEndeUNIX] VARCHAR(20) DEFAULT '',
  [Email] TEXT DEFAULT '',
  [Telefon] TEXT DEFAULT '');

CREATE TABLE [Kontakt] (
  [ID_Kontakt] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Kontakt_ID] INTEGER DEFAULT 0,
  [Status] VARCHAR(2) DEFAULT '1',
  [Kategorie] VARCHAR(10) DEFAULT '0',
  [Namen] TEXT DEFAULT '',
  [Firma1] TEXT DEFAULT '',
  [Firma2] TEXT DEFAULT '',
  [Nachname] TEXT DEFAULT '',
  [Vorname] TEXT DEFAULT '',
  [Strasse] TEXT DEFAULT '',
  [PLZ] TEXT DEFAULT '',
  [Ort] TEXT DEFAULT '',
  [Telefon] TEXT DEFAULT '',
  [Telefon_2] TEXT DEFAULT '',
  [Handy] TEXT DEFAULT '',
  [Email] TEXT DEFAULT '',
  [Email_2] TEXT DEFAULT '',
  [Email_3] TEXT DEFAULT '',
  [Homepage] TEXT DEFAULT '',
  [Geburtstag] TEXT DEFAULT '',
  [Briefanrede] TEXT DEFAULT '',
  [Bemerkung] TEXT DEFAULT '',
  [Bemerkung2] TEXT DEFAULT '',
  [MailingFlag] VARCHAR(1) DEFAULT 'N',
  [Outlook] VARCHAR(1) DEFAULT 'J',
  [Lieferant] VARCHAR(1) DEFAULT 'N',
  [SK] VARCHAR(1) DEFAULT 'N',
  [Favorit] VARCHAR(1) DEFAULT 'N',
  [RV_Mitglied] VARCHAR(1) DEFAULT 'N',
  [Ermaessigt] VARCHAR(1) DEFAULT 'N',
  [ID_Trainer] INTEGER DEFAULT 0,
  [R] INTEGER DEFAULT 0,
  [G] INTEGER DEFAULT 0,
  [B] INTEGER DEFAULT 0,
  [SB1] TEXT DEFAULT '0',
  [SB1A] TEXT DEFAULT ' ',
  [SB2] TEXT DEFAULT '0',
  [SB2A] TEXT DEFAULT ' ',
  [SB3] TEXT DEFAULT '',
  [SB4] TEXT DEFAULT '',
  [SB5] TEXT DEFAULT '',
  [SB6] TEXT DEFAULT 'DE',
  [SB7] TEXT DEFAULT '0',
  [SB8] TEXT DEFAULT '100',
  [SB9] TEXT DEFAULT '',
  [SB10] TEXT DEFAULT '',
  [SB11] TEXT DEFAULT '',
  [SB12] TEXT DEFAULT '',
  [SB13] TEXT DEFAULT '',
  [SB14] TEXT DEFAULT '',
  [SB15] TEXT DEFAULT '',
  [SB16] TEXT DEFAULT '',
  [SB17] TEXT DEFAULT '',
  [SB18] TEXT DEFAULT '',
  [SB19] TEXT DEFAULT '',
  [SB20] TEXT DEFAULT '',
  [SB21] TEXT DEFAULT '',
  [SB22] TEXT DEFAULT '',
  [SB23] TEXT DEFAULT '',
  [SB24] TEXT DEFAULT '',
  [SB25] TEXT DEFAULT '',
  [SB26] TEXT DEFAULT '',
  [SB27] TEXT DEFAULT '',
  [SB28] TEXT DEFAULT '',
  [SB29] TEXT DEFAULT '',
  [SB30] TEXT DEFAULT '',
  [Futter_1] TEXT DEFAULT ' ',
  [Futter_2] TEXT DEFAULT ' ',
  [Futter_3] TEXT DEFAULT ' ',
  [Futter_4] TEXT DEFAULT ' ',
  [Futter_5] TEXT DEFAULT ' ',
  [PlugInString] TEXT DEFAULT ' ',
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [Kontakt_Kat] (
  [ID] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Wert] VARCHAR(255) DEFAULT '');

CREATE TABLE [Kontakt_Termine] (
  [ID_Termine] INTEGER NOT NULL,
  [ID_Kontakt] INTEGER DEFAULT 0,
  [ID_Pferd] INTEGER DEFAULT 0,
  [ID_RK] INTEGER DEFAULT 0,
  [Bemerkung] TEXT DEFAULT ' ');

CREATE TABLE [Lizenz] (
  [ProcID] VARCHAR(100),
  [Lizenz] VARCHAR(100));

CREATE TABLE [Mandant] (
  [ID_Mandant] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Firma] TEXT DEFAULT '',
  [Name1] TEXT DEFAULT '',
  [Name2] TEXT DEFAULT '',
  [Strasse] TEXT DEFAULT '',
  [PLZ] TEXT DEFAULT '',
  [Ort] TEXT DEFAULT '',
  [Telefon] TEXT DEFAULT '',
  [Fax] TEXT DEFAULT '',
  [Handy] TEXT DEFAULT '',
  [Email] TEXT DEFAULT '',
  [Internet] TEXT DEFAULT '',
  [StNr] TEXT DEFAULT '',
  [UsID] TEXT DEFAULT '',
  [Bank] TEXT DEFAULT '',
  [BLZ] TEXT DEFAULT '',
  [Konto] TEXT DEFAULT '',
  [IBAN] TEXT DEFAULT '',
  [SWIFT] TEXT DEFAULT '',
  [Absender] TEXT DEFAULT '',
  [RegNr] TEXT DEFAULT '',
  [HIT] VARCHAR(50) DEFAULT '',
  [einstellervertrag] TEXT DEFAULT '',
  [Onlineupdate] VARCHAR(1) DEFAULT 'N',
  [BlankoHeader] VARCHAR(1) DEFAULT 'N',
  [BlankoFooter] VARCHAR(1) DEFAULT 'N',
  [Bild_Header] BLOB,
  [Bild_Footer] BLOB,
  [Bild_Boxenschild] BLOB,
  [Email_Intervall] VARCHAR(10) DEFAULT '5',
  [Posten_Faellig] VARCHAR(10) DEFAULT '14',
  [MWST_RK] VARCHAR(3) DEFAULT '0',
  [MWST_RS] VARCHAR(3) DEFAULT '0',
  [Preis_RK] VARCHAR(20) DEFAULT '0,00',
  [Preis_RS] VARCHAR(20) DEFAULT '0,00',
  [Skonto_Satz] VARCHAR(10) DEFAULT '0',
  [Skonto_Tage] VARCHAR(10) DEFAULT '0',
  [Netto_Tage] VARCHAR(10) DEFAULT '0',
  [SK_Reitstunde] VARCHAR(10) DEFAULT ' ',
  [SK_Ausbildung] VARCHAR(10) DEFAULT ' ',
  [ID_Reit] INTEGER DEFAULT 1,
  [ID_Aus] INTEGER DEFAULT 1,
  [Rech_Format] TEXT DEFAULT '%');

CREATE TABLE [Medikation] (
  [ID_Medi] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Medi_Check] TEXT DEFAULT '',
  [Medi_Standort] TEXT DEFAULT '',
  [Medi_Beleg] TEXT DEFAULT '',
  [Medi_Datum] TEXT DEFAULT '',
  [Medi_DatumUNIX] VARCHAR(20) DEFAULT '',
  [Medi_Bezeichnung] TEXT DEFAULT '',
  [Medi_Wirkstoff] TEXT DEFAULT '',
  [Medi_Menge] TEXT DEFAULT '',
  [Medi_Charge] TEXT DEFAULT '',
  [Medi_Wartezeit] TEXT DEFAULT '',
  [Medi_Verabreicher] TEXT DEFAULT '',
  [Medi_Bemerkung] TEXT DEFAULT '',
  [Medi_Influenza] TEXT DEFAULT '',
  [Medi_Tetanus] TEXT DEFAULT '',
  [Medi_Herpes] TEXT DEFAULT '',
  [Medi_Tollwut] TEXT DEFAULT '',
  [Medi_Wurmkur] TEXT DEFAULT '',
  [Medi_Streichen] TEXT DEFAULT '',
  [Medi_User] TEXT DEFAULT '',
  [Medi_Last_Change] TEXT DEFAULT '');

CREATE TABLE [Memo] (
  [ID_Memo] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [ID_Kontakt] INTEGER DEFAULT 0,
  [Kontakt_ID] INTEGER DEFAULT 0,
  [Datum] VARCHAR(50) DEFAULT '',
  [UNIXTime] VARCHAR(20) DEFAULT '',
  [Memotext] TEXT DEFAULT '',
  [EquusUser] VARCHAR(10) DEFAULT '');

CREATE TABLE [Pferd_Kat] (
  [ID] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Wert] VARCHAR(255) DEFAULT '');

CREATE TABLE [Pferd_Medi] (
  [Medi_ID_Kontakt] INTEGER NOT NULL,
  [Medi_ID_Medi] INTEGER NOT NULL,
  [Medi_Name_Nummer] TEXT DEFAULT '');

CREATE TABLE [Posten] (
  [ID_Posten] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [ID] INTEGER DEFAULT 0,
  [Postentyp] VARCHAR(2) DEFAULT '3',
  [Buchungsart] VARCHAR(1) DEFAULT '0',
  [Status] VARCHAR(2) DEFAULT '0',
  [Mahnstufe] VARCHAR(2) DEFAULT '0',
  [ID_Mandant] INTEGER DEFAULT 1,
  [ID_Kontakt] INTEGER DEFAULT 0,
  [ID_Pferd] INTEGER DEFAULT 0,
  [ID_Artikel] INTEGER DEFAULT 0,
  [Berechnen] VARCHAR(1) DEFAULT 'J',
  [Kostenstelle] VARCHAR(10) DEFAULT '',
  [SKNR] VARCHAR(12) DEFAULT '0',
  [Postentext] TEXT DEFAULT '',
  [Menge] VARCHAR(10) DEFAULT '1',
  [ME] VARCHAR(15) DEFAULT ' ',
  [MWST] VARCHAR(10) DEFAULT '0',
  [Rabattsatz] VARCHAR(10) DEFAULT '0',
  [Rabatt_Flag] VARCHAR(1) DEFAULT 'B',
  [Bruttoeinzel] VARCHAR(20) DEFAULT '0,00',
  [Bruttobetrag] VARCHAR(20) DEFAULT '0,00',
  [Nettoeinzel] VARCHAR(20) DEFAULT '0,00',
  [Nettobetrag] VARCHAR(20) DEFAULT '0,00',
  [RBBrutto_gesamt] VARCHAR(20) DEFAULT '0,00',
  [RBNetto_gesamt] VARCHAR(20) DEFAULT '0,00',
  [Datum] VARCHAR(50) DEFAULT '',
  [UNIXDatum] VARCHAR(20) DEFAULT '',
  [Zahlart] VARCHAR(5) DEFAULT '0',
  [Bezahldatum] VARCHAR(50) DEFAULT '',
  [BezahldatumUNIX] VARCHAR(20) DEFAULT '',
  [ZahlInfo] TEXT DEFAULT ' ',
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [Posten_Auto] (
  [ID_PA] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [ID_Mandant] INTEGER DEFAULT 1,
  [ID_Kontakt] INTEGER DEFAULT 0,
  [ID_Pferd] INTEGER DEFAULT 0,
  [ID_Artikel] INTEGER DEFAULT 0,
  [Buchungsart] VARCHAR(1) DEFAULT '0',
  [Kostenstelle] VARCHAR(10) DEFAULT '',
  [SKNR] VARCHAR(12) DEFAULT '0',
  [Postentext] TEXT DEFAULT '',
  [Menge] VARCHAR(10) DEFAULT '1',
  [ME] VARCHAR(15) DEFAULT ' ',
  [MWST] VARCHAR(10) DEFAULT '0',
  [Rabattsatz] VARCHAR(10) DEFAULT '0',
  [Rabatt_Flag] VARCHAR(1) DEFAULT 'B',
  [Bruttoeinzel] VARCHAR(20) DEFAULT '0,00',
  [Bruttobetrag] VARCHAR(20) DEFAULT '0,00',
  [Nettoeinzel] VARCHAR(20) DEFAULT '0,00',
  [Nettobetrag] VARCHAR(20) DEFAULT '0,00',
  [RBBrutto_gesamt] VARCHAR(20) DEFAULT '0,00',
  [RBNetto_gesamt] VARCHAR(20) DEFAULT '0,00',
  [Zahlart] VARCHAR(2) DEFAULT '0',
  [Datum] VARCHAR(50) DEFAULT '',
  [UNIXDatum] VARCHAR(20) DEFAULT '',
  [Faellig] VARCHAR(2) DEFAULT '0',
  [Tag] VARCHAR(2) DEFAULT '1',
  [Monat] VARCHAR(2) DEFAULT '1',
  [EndetDatum] VARCHAR(50) DEFAULT '',
  [EndetUNIXDatum] VARCHAR(20) DEFAULT '',
  [LastCheckDatum] VARCHAR(50) DEFAULT '',
  [LastCheckUNIXDatum] VARCHAR(20) DEFAULT '',
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [Posten_Quittung] (
  [ID_Quittung] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [ID_Posten] VARCHAR(25));

CREATE TABLE [Rechnung] (
  [ID_Rechnung] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [ID_Kontakt] INTEGER DEFAULT 0,
  [ID_Mandant] INTEGER DEFAULT 1,
  [Nummer] INTEGER DEFAULT 0,
  [Index_Flag] VARCHAR(1) DEFAULT '0',
  [RechnungTyp] INTEGER DEFAULT 1,
  [RL] VARCHAR(1) DEFAULT 'N',
  [Rechnungsnummer] VARCHAR(50) DEFAULT '',
  [Rechnungsdatum] VARCHAR(50) DEFAULT '',
  [RechnungsdatumUNIX] VARCHAR(20) DEFAULT '',
  [Bezahldatum] VARCHAR(50) DEFAULT '',
  [BezahldatumUNIX] VARCHAR(20) DEFAULT '',
  [DatumFaellig] VARCHAR(50) DEFAULT '',
  [DatumFaelligUNIX] VARCHAR(20) DEFAULT '',
  [Zahlart] VARCHAR(5) DEFAULT '0',
  [Status] VARCHAR(2) DEFAULT '0',
  [Mahnstufe] INTEGER DEFAULT 0,
  [Mahndatum] VARCHAR(50) DEFAULT '',
  [MahndatumUNIX] VARCHAR(20) DEFAULT '',
  [Gebucht] VARCHAR(2) DEFAULT 'N',
  [Skontosatz] VARCHAR(10) DEFAULT '0',
  [Skontotage] VARCHAR(10) DEFAULT '0',
  [Nettotage] VARCHAR(10) DEFAULT '0',
  [Bemerkung] TEXT DEFAULT '',
  [Einleitung] TEXT DEFAULT '',
  [Briefanrede] TEXT DEFAULT '',
  [Lieferart] VARCHAR(3) DEFAULT '1',
  [Rech_Firma] TEXT DEFAULT ' ',
  [Rech_Namen] TEXT DEFAULT ' ',
  [Rech_Strasse] TEXT DEFAULT ' ',
  [Rech_PLZ_Ort] TEXT DEFAULT ' ',
  [ZahlBetrag] VARCHAR(20) DEFAULT '0,00',
  [ZahlInfo] TEXT DEFAULT ' ',
  [TZ] VARCHAR(1) DEFAULT 'N',
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [Rechnung_Lieferart] (
  [ID_Lieferart] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Lieferart] VARCHAR(100));

CREATE TABLE [Rechnung_MWST] (
  [ID_MWST] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [MWST_Satz] VARCHAR(10),
  [Test1] VARCHAR(1));

CREATE TABLE [Rechnung_Posten] (
  [ID_Posten] INTEGER NOT NULL PRIMARY KEY,
  [ID_Rechnung] INTEGER NOT NULL);

CREATE TABLE [Rechnung_Zahlart] (
  [ID_Zahlart] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Zahlart] VARCHAR(100));

CREATE TABLE [Reitkarte] (
  [ID_RK] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [ID_Kontakt] INTEGER DEFAULT 0,
  [Datum] VARCHAR(50) DEFAULT '',
  [UNIXDatum] VARCHAR(20) DEFAULT '',
  [Einheiten] INTEGER DEFAULT 0,
  [Preis] VARCHAR(20) DEFAULT '0,00',
  [Bemerkung] TEXT DEFAULT '',
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [Reitvorlage] (
  [ID_RV] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Bezeichnung] VARCHAR(255) DEFAULT '',
  [P1] VARCHAR(10) DEFAULT '',
  [P2] VARCHAR(10) DEFAULT '',
  [P3] VARCHAR(10) DEFAULT '',
  [P4] VARCHAR(10) DEFAULT '',
  [Anzahl] INTEGER DEFAULT 0,
  [Typ] VARCHAR(5) DEFAULT '',
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [Task] (
  [ID_Task] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Betreff] TEXT DEFAULT '',
  [Beginn] VARCHAR(50) DEFAULT '',
  [BeginnZeit] VARCHAR(20) DEFAULT '',
  [Faellig] VARCHAR(50) DEFAULT '',
  [FaelligZeit] VARCHAR(20) DEFAULT '',
  [Fortschritt] VARCHAR(10) DEFAULT '0',
  [Prioritaet] VARCHAR(10) DEFAULT '',
  [Status] VARCHAR(10) DEFAULT '',
  [Bemerkung] TEXT DEFAULT '',
  [Projekt] TEXT DEFAULT '',
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [Task_Kontakt] (
  [ID_Task] INTEGER NOT NULL,
  [ID_Kontakt] INTEGER NOT NULL);

CREATE TABLE [Termine] (
  [ID_Termine] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Terminart] VARCHAR(5) DEFAULT '0',
  [Status] VARCHAR(2) DEFAULT '0',
  [Datum] VARCHAR(50) DEFAULT '',
  [Zeit] VARCHAR(20) DEFAULT '',
  [DatumEnde] VARCHAR(50) DEFAULT '',
  [ZeitEnde] VARCHAR(20) DEFAULT '',
  [UNIXTime] VARCHAR(20) DEFAULT '',
  [UNIXTimeEnde] VARCHAR(20) DEFAULT '',
  [Betreff] TEXT DEFAULT '',
  [Beschreibung] TEXT DEFAULT '',
  [Ort] TEXT DEFAULT '',
  [R] INTEGER DEFAULT 0,
  [G] INTEGER DEFAULT 0,
  [B] INTEGER DEFAULT 0,
  [Privat] VARCHAR(1) DEFAULT 'N',
  [Reminder] VARCHAR(1) DEFAULT 'N',
  [RV] INTEGER DEFAULT 0,
  [ID_Ressource] INTEGER DEFAULT 0,
  [ID_Trainer] INTEGER DEFAULT 0,
  [AZ] VARCHAR(10) DEFAULT '0',
  [EH] VARCHAR(10) DEFAULT '0',
  [Lot] VARCHAR(2) DEFAULT '1',
  [Root] INTEGER DEFAULT 0,
  [S_Rythmus] INTEGER DEFAULT 0,
  [S_Anzahl] INTEGER DEFAULT 0,
  [S_Anzahl_Termine] INTEGER DEFAULT 0,
  [S_Enddatum] VARCHAR(20) DEFAULT '01.01.2017',
  [InfoString] TEXT DEFAULT '',
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [TZahlung] (
  [ID] INTEGER NOT NULL,
  [Typ] VARCHAR(2),
  [Zahlinfo] TEXT,
  [Betrag] VARCHAR(20),
  [Datum] VARCHAR(50),
  [EquusUser] VARCHAR(10),
  [Last_Change] VARCHAR(50));

CREATE TABLE [Vertragsvorlage] (
  [ID_VV] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Typ] VARCHAR(10) DEFAULT '',
  [Bezeichnung] TEXT DEFAULT '',
  [Vertragstext] TEXT DEFAULT '',
  [EquusUser] VARCHAR(10) DEFAULT '',
  [Last_Change] VARCHAR(50) DEFAULT '');

CREATE TABLE [WV] (
  [ID_WV] INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT,
  [Datum] VARCHAR(50) DEFAULT '',
  [DatumFaellig] VARCHAR(50) DEFAULT '',
  [DatumUNIX] VARCHAR(20) DEFAULT '',
  [Titel] TEXT DEFAULT '',
  [Grund] TEXT DEFAULT '',
  [Aktion] TEXT DEFAULT '',
  [WVTyp] VARCHAR(2) DEFAULT '1',
  [WVTyp_ID] INTEGER DEFAULT 0,
  [Erledigt] VARCHAR(1) DEFAULT 'N',
  [EquusUser] VARCHAR(10) DEFAULT '');

-- Rows the program needs to start: company 1 (MDI.LadeMandantVariablen(1)), user 1 (all rights,
-- no validity window; log in as admin/admin and change the password) and the lookup lists.
INSERT INTO [Mandant] ([ID_Mandant], [Firma]) VALUES (1, '');
INSERT INTO [EquusUser] ([ID_User], [Nachname], [Vorname], [Kurzzeichen], [Passwort], [RL], [Trainer], [LogInFlag], [DatumAnfang], [DatumAnfangUNIX], [DatumEnde], [DatumEndeUNIX])
  VALUES (1, 'Administrator', '', 'admin', 'admin', 'J', 'N', 'N', '01.01.2000', '946684800', '31.12.2099', '4102358400');

INSERT INTO [Rechnung_MWST] ([MWST_Satz]) VALUES ('0');
INSERT INTO [Rechnung_MWST] ([MWST_Satz]) VALUES ('7');
INSERT INTO [Rechnung_MWST] ([MWST_Satz]) VALUES ('19');

INSERT INTO [Rechnung_Zahlart] ([Zahlart]) VALUES ('ohne Bezahlung');
INSERT INTO [Rechnung_Zahlart] ([Zahlart]) VALUES ('Barzahlung');
INSERT INTO [Rechnung_Zahlart] ([Zahlart]) VALUES ('Überweisung');
INSERT INTO [Rechnung_Zahlart] ([Zahlart]) VALUES ('Lastschrift');
INSERT INTO [Rechnung_Zahlart] ([Zahlart]) VALUES ('Scheck');

INSERT INTO [Rechnung_Lieferart] ([Lieferart]) VALUES ('keine');
INSERT INTO [Rechnung_Lieferart] ([Lieferart]) VALUES ('Selbstabholung');
INSERT INTO [Rechnung_Lieferart] ([Lieferart]) VALUES ('Frei Haus');
INSERT INTO [Rechnung_Lieferart] ([Lieferart]) VALUES ('Paketdienst');
INSERT INTO [Rechnung_Lieferart] ([Lieferart]) VALUES ('Kurierdienst');
INSERT INTO [Rechnung_Lieferart] ([Lieferart]) VALUES ('Spedition');

INSERT INTO [Boxen_Einstreuart] ([Wert]) VALUES ('Holzspäne');
INSERT INTO [Boxen_Einstreuart] ([Wert]) VALUES ('Stroh');
INSERT INTO [Boxen_Einstreuart] ([Wert]) VALUES ('Strohpellets');
INSERT INTO [Boxen_Einstreuart] ([Wert]) VALUES ('Holzpellets');
INSERT INTO [Boxen_Einstreuart] ([Wert]) VALUES ('Einstreu');
INSERT INTO [Boxen_Einstreuart] ([Wert]) VALUES ('Hanfspäne');

INSERT INTO [DMS_Richtung] ([Richtung]) VALUES ('Eingang');
INSERT INTO [DMS_Richtung] ([Richtung]) VALUES ('Ausgang');
INSERT INTO [DMS_Art] ([Art], [Root]) VALUES ('Allgemein', '0');

INSERT INTO [Kontakt_Kat] ([Wert]) VALUES ('Allgemein');
INSERT INTO [Pferd_Kat] ([Wert]) VALUES ('Allgemein');
INSERT INTO [Boxen_Kat] ([Wert], [X], [Y]) VALUES ('Stall', '0', '0');
INSERT INTO [Artikel_Warengruppe] ([Warengruppe]) VALUES ('Allgemein');

COMMIT;
