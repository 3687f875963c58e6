Imports MySql.Data.MySqlClient
Imports System.Threading
Imports WeifenLuo.WinFormsUI.Docking
Imports ReportPrinting
Imports System.Runtime.InteropServices
Imports PluginShared
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pferde
    Inherits DockContent

    ''' <summary>
    ''' A container disposes every component added to it when it is disposed itself. It is Nothing
    ''' until created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared WithEvents, so a method with a Handles clause for one of these fields is attached
    ''' to whichever control the field currently holds. Assigning a new control moves those handlers
    ''' to it, and setting the field to Nothing detaches them.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    ''' <summary>
    ''' When AllowUserToAddRows is true, a DataGridView lists an empty placeholder row as the last
    ''' entry in Rows. Code that walks Rows to read cell values has to skip the row whose IsNewRow
    ''' is True, or it reads empty cells.
    ''' </summary>
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' A ToolStripProgressBar throws ArgumentOutOfRangeException when Value is set below Minimum or
    ''' above Maximum. Any step count that can exceed the range has to be clamped or the range
    ''' widened first.
    ''' </summary>
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Termine As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridKontaktTermine As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage_Notizen As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' A hidden tab page still keeps all its controls. TabPages.Remove takes a page out of view
    ''' without disposing it, so the same page can be added back later with its contents intact.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Allgemein As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_Stammbaum As System.Windows.Forms.TabPage
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer12 As System.Windows.Forms.SplitContainer
    Friend WithEvents ContextMenuKontakt_Kat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeueKategorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage_Dokumente As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridViewKontakte_DMS As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' All images in an ImageList share one ImageSize and ColorDepth. An image added at a different
    ''' size is scaled to fit and does not keep its own size.
    ''' </summary>
    Friend WithEvents ImageList_Kontaktliste As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip_Kontakte As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' SplitterDistance has to stay between Panel1MinSize and the container size minus
    ''' Panel2MinSize. Setting it outside that span throws, which matters when the form is very
    ''' small or docked narrow.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripButton_Ändern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Löschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Memo_neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents UmbenennenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LabKategorie As System.Windows.Forms.Label
    ''' <summary>
    ''' With ThreeState set, the Indeterminate state also reports Checked as True. Code that must
    ''' tell all three states apart reads CheckState rather than Checked.
    ''' </summary>
    Friend WithEvents CheckBox_Pensionspferd As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A TextBox, so it accepts any text. Reading it as a date has to cope with empty or unparsable
    ''' input, and the order of day and month follows the current culture.
    ''' </summary>
    Friend WithEvents TextGeburtstag As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabKontaktID As System.Windows.Forms.Label
    Friend WithEvents LabNameORG1 As System.Windows.Forms.Label
    Friend WithEvents LabNameORG2 As System.Windows.Forms.Label
    Friend WithEvents LabNachname As System.Windows.Forms.Label
    Friend WithEvents LabVorname As System.Windows.Forms.Label
    ''' <summary>
    ''' PferdeInfo reads the name back from column Namen. Get_Boxen_Bestand_Info_String joins it
    ''' with " - " and the Lebensnummer, so name Luna with number 123 gives "Luna - 123", and plain
    ''' "Luna" when the number is empty text.
    ''' </summary>
    Friend WithEvents Text_Pferdenamen As System.Windows.Forms.TextBox
    ''' <summary>
    ''' PferdeInfo keeps the Lebensnummer in Kontakt column Firma1. Get_Boxen_Bestand_Info_String
    ''' fetches it and the name with two separate queries, each through newly created connection
    ''' objects.
    ''' </summary>
    Friend WithEvents Text_Lebensnummer As System.Windows.Forms.TextBox
    ''' <summary>
    ''' PferdeInfo reads this value from column Firma2 and the Zuchtverband below from column
    ''' Vorname, so on a horse's Kontakt row those columns carry horse data.
    ''' </summary>
    Friend WithEvents Text_Rasse As System.Windows.Forms.TextBox
    Friend WithEvents Text_Zuchtverband As System.Windows.Forms.TextBox
    Friend WithEvents TextKontaktnummer As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Kategorie As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' PferdeInfo reads the sex from column Strasse. Get_Pferd_Geschlecht_ID returns CInt of that
    ''' text, or -1 when it is not numeric, for example empty. -1 is also the SelectedIndex a
    ''' ComboBox reports when nothing is selected.
    ''' </summary>
    Friend WithEvents ComboBox_Geschlecht As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_SB_14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_7 As System.Windows.Forms.TextBox
    Friend WithEvents Label_aus_der As System.Windows.Forms.Label
    Friend WithEvents Label_von As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Schmied As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' PferdeInfo turns the stored IDs for Besitzer, Schmied, TA, Züchter and Abrechnung (columns
    ''' Handy, Email, Homepage, Telefon_2 and Kontakt_ID) into Integers with Val. Val reads only
    ''' leading digits, so "17" and "17x" both give 17 and empty text gives 0.
    ''' </summary>
    Friend WithEvents ComboBox_Besitzer As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Get_Pferd_TA_ID applies CInt to the Double from Val. CInt rounds halves to even and throws
    ''' OverflowException beyond the Integer range. That conversion runs after Wert has returned,
    ''' outside its Try block, so such an exception reaches the caller.
    ''' </summary>
    Friend WithEvents ComboBox_TA As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' PferdeInfo reads the Farbe text from column Nachname through Get_Pferd_Farbe_String,
    ''' returning empty text when no row matches.
    ''' </summary>
    Friend WithEvents TextBox_Farbe As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' Free text. Parsing it as a number uses the current culture's decimal separator: under German
    ''' settings "1,65" reads as 1.65, while "1.65" reads as 165, because the dot is taken as a
    ''' thousands separator.
    ''' </summary>
    Friend WithEvents Text_Stockmass As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Get_Pferd_Stockmass_String returns column PLZ as stored text without parsing. Whatever
    ''' separator was saved is what readers of that method receive.
    ''' </summary>
    Friend WithEvents Meter As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Get_Pferd_Box_String yields "Kategorie - Bezeichnung" for the Belegung that covers today, or
    ''' empty text when none does. It uses three queries. When Belegungen overlap, the latest
    ''' AnfangUNIX wins, because the query sorts descending and ExecuteScalar takes the first row.
    ''' With starts 100 and 200 both covering today, the box starting at 200 is shown.
    ''' </summary>
    Friend WithEvents Label_Boxenname As System.Windows.Forms.Label
    Friend WithEvents TabPage_Medikation As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGrid_Bestandsbuch As System.Windows.Forms.DataGridView
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' PferdeInfo reads the chip number back from column Email_2.
    ''' </summary>
    Friend WithEvents TextBox_Chipnummer As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Schulpferd As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Bestandsbuchpflichtig As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabPage_Zuchtdaten_Stuten As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Rosse As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Abfohlen As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage_Impfungen As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Impfungen As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage_Schmied As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Schmied As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage_Wurmkuren As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Wurmkuren As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Friend WithEvents Label_nächste_Rosse As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label_nächster_Impftermin As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label_nächster_Schmiedtermin As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label_nächste_Wurmkur As System.Windows.Forms.Label
    Friend WithEvents Button_Wurmkur As System.Windows.Forms.Button
    Friend WithEvents Button_Schmied As System.Windows.Forms.Button
    Friend WithEvents Button_Impfen As System.Windows.Forms.Button
    Friend WithEvents TabPage_Zuchtdaten_Hengst As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Get_Pferd_Von_Hengst_String and Get_Pferd_Aus_der_Stute_String return columns SB1A and SB2A
    ''' as stored text, with no lookup of another Kontakt row.
    ''' </summary>
    Friend WithEvents ComboBoxSB_2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxSB_1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_SB_28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB_16 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' RichTextBox.Text gives plain text and Rtf gives the formatted markup.
    ''' Get_Pferd_Lotboard_Info_String returns column Bemerkung2 exactly as stored, so callers get
    ''' whichever of the two was written there.
    ''' </summary>
    Friend WithEvents RichTextBox_Gesonderte_Bemerkung As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage_Futterplan As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Verleihpferd As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage_Verleih As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Verleih As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Termin_Rosse As System.Windows.Forms.Button
    Friend WithEvents Button_Termin_Abfohlen As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DateTimeMemo As System.Windows.Forms.DateTimePicker
    Friend WithEvents RichTextMemo As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtMemoSpeichern As System.Windows.Forms.Button
    Friend WithEvents ButtMemoAbbrechen As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton_zurListe As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Color keeps the last chosen value across calls, and Cancel leaves it unchanged. It is a new
    ''' choice only when ShowDialog returned DialogResult.OK.
    ''' </summary>
    Friend WithEvents ColorDialog_Pferd As System.Windows.Forms.ColorDialog
    Friend WithEvents ButtPferde_Farbe As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Traechtigkeit As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton_Erweitert As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Abrechnung As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Beritt As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage_Beritttagebuch As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Beritt As System.Windows.Forms.DataGridView
    Friend WithEvents BerittagebuchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_Beritttagebuch As ReportPrinting.ReportDocument
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Aktualisieren As System.Windows.Forms.ToolStripButton
    Friend WithEvents ComboBox_Kurzwahl As System.Windows.Forms.ComboBox
    Friend WithEvents Button_vor As System.Windows.Forms.Button
    Friend WithEvents Button_zurück As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' The same two rules hold as for the Deckliste pickers: Value includes the time of day, and
    ''' Von is not kept at or before Bis.
    ''' </summary>
    Friend WithEvents DateTimePicker_Von As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Get_IstImBestand counts a Belegung when AnfangUNIX is at most and EndeUNIX at least the
    ''' timestamp of Datum.Date. Because only the date part is used, a picker's Value can be passed
    ''' in with its time of day.
    ''' </summary>
    Friend WithEvents DateTimePicker_Bis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_Bestand_Aktualisieren As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton_NeuerPosten As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Rechnung As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel_Plugin As System.Windows.Forms.Panel
    Friend WithEvents TabPage_Posten As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_Postenliste As System.Windows.Forms.DataGridView
    Friend WithEvents Comboox_Auswahl As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Gesamt As System.Windows.Forms.Label
    Friend WithEvents Label_Saldo As System.Windows.Forms.Label
    Friend WithEvents CheckBox_nur_offene_Posten As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Get_Pferd_Futterplan_Array fills a five-element array from Futter_1 through Futter_5, with
    ''' index 0 holding Futter_1, using one query per column. If the database cannot be reached,
    ''' each of the five queries shows its own message box and leaves its entry empty, so the array
    ''' still has five elements.
    ''' </summary>
    Friend WithEvents RichTextBox_Futter_5 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_Futter_4 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_Futter_2 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_Futter_3 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox_Futter_1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_Auswahl_TA As System.Windows.Forms.Button
    Friend WithEvents Button_Auswahl_Schmied As System.Windows.Forms.Button
    Friend WithEvents Button_Auswahl_Züchter As System.Windows.Forms.Button
    Friend WithEvents Button_Auswahl_Besitzer As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_Memo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LöschenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_Posten As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PostenBezahlenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PostenStornierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_Quittung As ReportPrinting.ReportDocument
    Friend WithEvents ContextMenuStripTools As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' PferdeInfo matches Belegungen by ID_Kontakt and the AnfangUNIX to EndeUNIX range. Removing
    ''' one changes what Get_Pferd_Box_ID and Get_Pferd_Box_String report for today, giving 0 and
    ''' empty text once none covers it.
    ''' </summary>
    Friend WithEvents LetzteBelegungLöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Ticks of a Windows Forms timer run on the UI thread between other events, so a tick handler
    ''' never runs at the same time as a click handler, and a slow handler delays everything else on
    ''' the form. Ticks do not pile up: intervals missed while the thread is busy collapse into a
    ''' single tick.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox_SB2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SB1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton_Textvorlagen As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ReportDocument_Vertrag As ReportPrinting.ReportDocument
    Friend WithEvents GroupBox_Ausb_Train As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Trainer As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Zuchtdaten As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Vor_Decklist As System.Windows.Forms.Button
    Friend WithEvents Button_Zurück_Decklist As System.Windows.Forms.Button
    Friend WithEvents TabPage_TA As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView_TA As System.Windows.Forms.DataGridView
    Friend WithEvents Label_Deckgeld_Brutto As System.Windows.Forms.Label
    Friend WithEvents Label_Deckgeld_Netto As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

#Region "Variablen"

    Private KontaktStatusFlag As Boolean
    ''' <summary>
    ''' In VB.NET one As clause applies to every name in the list, so both fields are Integer and
    ''' hold 0 until assigned.
    ''' </summary>
    Private Memoauswahl, Abrechnung As Integer
    Private CR, CG, CB As Integer
    ''' <summary>
    ''' String fields start as Nothing, not as empty text. Comparing with = treats Nothing as equal
    ''' to empty text, but calling a member such as Length on it throws NullReferenceException.
    ''' </summary>
    Private Pensionspferd As String
    Private Schulpferd As String
    Private Verleihpferd As String
    Private Bestandsbuch As String
    Private Trächtig As String
    Private Beritt As String
    Private Zucht As String

    ''' <summary>
    ''' Win32 Sleep suspends the calling thread for the given number of milliseconds. Called from a
    ''' UI event, the whole screen stops painting and takes no input for that span, and Timer1 ticks
    ''' are held back until it returns.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

#End Region

    Dim index As Integer 'für Plugin
    ''' <summary>
    ''' These are typed as Object, so every member called on them is bound at run time: a misspelled
    ''' member or a wrong argument count still compiles and fails only when that line runs. MySQL
    ''' Connector/NET allows one open data reader per connection, so a query issued while reader is
    ''' still open has to go through conn2 with its own reader, or wait until reader is closed.
    ''' </summary>
    Dim conn, conn2, cmd, cmd2, reader, reader2 As Object
    ''' <summary>
    ''' PferdeInfo fills its own field of this name from DBinterface.Datenbankstring inside
    ''' DBconnect. Each Wert call runs DBconnect again, creating new connection, command and reader
    ''' objects, then assigns the string as ConnectionString before opening and closes the
    ''' connection in Finally.
    ''' </summary>
    Private DatenbankString As String

End Class
