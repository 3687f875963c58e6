<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Kontakt_alt
    Inherits Kontakt_Basis

    'Required by the Visual Studio Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a different control to one
    ''' of these fields detaches the handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' ButHinzufügenKontakt and ButtHinzufügenKontakt differ by one letter but are two separate
    ''' buttons. A Handles clause naming one does not cover the other.
    ''' </summary>
    Friend WithEvents ButHinzufügenKontakt As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ButKontaktDetails As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ButKontaktÜbersicht As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage_Notizen As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' LoadPersonenDetails checks this button before calling LoadMemo, and the CheckBoxPersonen
    ''' handler checks it in both branches, so each of those paths ends with it selected.
    ''' </summary>
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The contact-list click handler checks this button before KontaktDetails. While
    ''' CheckBoxPersonen is checked, it is hidden together with RadioButton2.
    ''' </summary>
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Cancelling only reloads the contact list with LadeKontaktListe(0). Entered text is neither
    ''' saved nor cleared by this handler.
    ''' </summary>
    Friend WithEvents ButKontaktAbbrechen As System.Windows.Forms.Button
    ''' <summary>
    ''' Both LoadPersonenDetails and the add handler switch back to the first tab. TabPage5 moves in
    ''' and out of this control at index 1.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Setting Checked to False from code fires CheckedChanged only if the box was checked. In that
    ''' case TabPage5 is reinserted and AddKontakt becomes "True".
    ''' </summary>
    Friend WithEvents CheckBoxPersonen As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Birthday text is copied from the column with ToString. It is neither parsed nor checked as a
    ''' date.
    ''' </summary>
    Friend WithEvents TextGeburtstag As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabKontaktID As System.Windows.Forms.Label
    Friend WithEvents LabNameORG1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Opens a new mail window addressed to TextEmail, with the salutation from TextBriefanrede as
    ''' its first line.
    ''' </summary>
    Friend WithEvents ButKontaktEmail As System.Windows.Forms.Button
    Friend WithEvents LabNameORG2 As System.Windows.Forms.Label
    Friend WithEvents LabNachname As System.Windows.Forms.Label
    ''' <summary>
    ''' Whatever text TextHomepage holds is handed to Process.Start unchanged. It is not checked to
    ''' be a URL.
    ''' </summary>
    Friend WithEvents ButKontaktHomepage As System.Windows.Forms.Button
    Friend WithEvents LabVorname As System.Windows.Forms.Label
    Friend WithEvents LabStrasse As System.Windows.Forms.Label
    ''' <summary>
    ''' LoadPersonenDetails disables this box without filling it. The search still matches the
    ''' Firma1 column.
    ''' </summary>
    Friend WithEvents TextFirma1 As System.Windows.Forms.TextBox
    Friend WithEvents TextFirma2 As System.Windows.Forms.TextBox
    Friend WithEvents TextHomepage As System.Windows.Forms.TextBox
    Friend WithEvents TextNachname As System.Windows.Forms.TextBox
    Friend WithEvents TextEmail As System.Windows.Forms.TextBox
    Friend WithEvents TextVorname As System.Windows.Forms.TextBox
    Friend WithEvents TextStrasse As System.Windows.Forms.TextBox
    Friend WithEvents TextHandy As System.Windows.Forms.TextBox
    Friend WithEvents LabPLZ As System.Windows.Forms.Label
    ''' <summary>
    ''' The search also matches the Telefon column, so typing part of a number finds the contact.
    ''' </summary>
    Friend WithEvents TextTelefon As System.Windows.Forms.TextBox
    Friend WithEvents LabOrt As System.Windows.Forms.Label
    Friend WithEvents LabHomepage As System.Windows.Forms.Label
    Friend WithEvents TextPLZ As System.Windows.Forms.TextBox
    Friend WithEvents LabEmail As System.Windows.Forms.Label
    Friend WithEvents TextOrt As System.Windows.Forms.TextBox
    Friend WithEvents LabHandy As System.Windows.Forms.Label
    ''' <summary>
    ''' When details load, this shows ID_Kontakt. In add mode it shows Kontakt_ID.
    ''' </summary>
    Friend WithEvents TextKontaktnummer As System.Windows.Forms.TextBox
    Friend WithEvents LabTelefon As System.Windows.Forms.Label
    ''' <summary>
    ''' The CheckBoxPersonen handler removes this page and later inserts it at index 1. Any tab
    ''' order change must keep that index valid.
    ''' </summary>
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' LoadPersonenDetails disables this button. Its click handler first checks position 18 of
    ''' MDI.RechteString.
    ''' </summary>
    Friend WithEvents ButtHinzufügenKontakt As System.Windows.Forms.Button
    ''' <summary>
    ''' A double-click reads column 0 of the current row into ID_Kontakt and then calls
    ''' KontaktDetails.
    ''' </summary>
    Friend WithEvents DataPersonen As System.Windows.Forms.DataGridView
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextKontaktBemerkung As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer12 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer13 As System.Windows.Forms.SplitContainer
    Friend WithEvents LabKategorie As System.Windows.Forms.Label
    Friend WithEvents TreeViewKontakte As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuKontakt_Kat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NeueKategorieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Used both as the loaded salutation and as the opening text of every mail started from the
    ''' three email buttons.
    ''' </summary>
    Friend WithEvents TextBriefanrede As System.Windows.Forms.TextBox
    Friend WithEvents LabBriefanrede As System.Windows.Forms.Label
    ''' <summary>
    ''' Checked only when the MailingFlag column holds exactly "J".
    ''' </summary>
    Friend WithEvents CheckBoxKontakt_MailingFlag As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Butt_Kontakt_Telefon As System.Windows.Forms.Button
    Friend WithEvents Butt_Kontakt_Handy As System.Windows.Forms.Button
    Friend WithEvents ImageList_Kontaktliste As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip_Kontakte As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Each completed splitter move stores SplitterDistance in My.Settings.Kontakt_Splitter and
    ''' saves the settings at once.
    ''' </summary>
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripButton_Neu As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' LoadPersonenDetails disables this button. Adding a contact makes it visible and enabled.
    ''' </summary>
    Friend WithEvents ToolStripButton_Speichern As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The add handler hides this button and its separator. LoadPersonenDetails only sets Enabled
    ''' and leaves Visible as it is.
    ''' </summary>
    Friend WithEvents ToolStripButton_Ändern As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Deletes the row whose ID_Kontakt matches the field, after a Yes/No prompt. The list is then
    ''' reloaded.
    ''' </summary>
    Friend WithEvents ToolStripButton_Löschen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Disabled when a new contact is started.
    ''' </summary>
    Friend WithEvents ToolStripButton_Memo_neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents UmbenennenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_Telefon2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Filled from the Telefon_2 column.
    ''' </summary>
    Friend WithEvents TextTelefon2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButKontaktEmail3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Filled from Email_3. ButKontaktEmail3 uses it as the recipient.
    ''' </summary>
    Friend WithEvents TextEmail3 As System.Windows.Forms.TextBox
    Friend WithEvents ButKontaktEmail2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Filled from Email_2. ButKontaktEmail2 uses it as the recipient.
    ''' </summary>
    Friend WithEvents TextEmail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_Alle_Posten As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' CheckedChanged fires both when this button becomes checked and when it becomes unchecked, so
    ''' KontaktePosten runs on either change.
    ''' </summary>
    Friend WithEvents RadioButton_Offene_Posten As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Opens a modal follow-up dialog with type 1 and the current ID_Kontakt. The follow-up
    ''' overview refreshes after the dialog closes.
    ''' </summary>
    Friend WithEvents ToolStripButton_Widervorlage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Its four menu items each build a layout, attach it to their own ReportDocument and open a
    ''' docked preview.
    ''' </summary>
    Friend WithEvents ToolStripDropDownButton_Drucken As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OffenePostenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Open and settled payments print from two separate ReportDocument fields. Settings made on
    ''' one document do not carry over to the other.
    ''' </summary>
    Friend WithEvents ReportDocument_offene_Posten As ReportPrinting.ReportDocument
    ''' <summary>
    ''' Gives Drucken_Kontakte_erledigte_Posten the current ID_Kontakt before the preview opens.
    ''' </summary>
    Friend WithEvents ErledigtePostenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportDocument_erledigte_Posten As ReportPrinting.ReportDocument
    Friend WithEvents KontaktkarteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The contact card layout is assigned without a contact ID.
    ''' </summary>
    Friend WithEvents ReportDocument_Kontaktkarte As ReportPrinting.ReportDocument
    Friend WithEvents TelefonlisteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The phone list layout is assigned without a contact ID.
    ''' </summary>
    Friend WithEvents ReportDocument_Telefonliste As ReportPrinting.ReportDocument
    ''' <summary>
    ''' Checked only when the Outlook column holds exactly "J".
    ''' </summary>
    Friend WithEvents CheckBox_Outlook As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Lieferant As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DateTimeMemo As System.Windows.Forms.DateTimePicker
    Friend WithEvents RichTextMemo As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtMemoSpeichern As System.Windows.Forms.Button
    Friend WithEvents ButtMemoAbbrechen As System.Windows.Forms.Button

    ''' <summary>
    ''' Until they are assigned, the Boolean fields start False and the Integer fields start 0. A
    ''' test against 0 cannot tell a value that was never set from a real zero.
    ''' </summary>
    Private KontaktStatusFlag As Boolean
    ''' <summary>
    ''' Passed as the third argument to LoadMemo, after ID_Kontakt and Kontakt_ID.
    ''' </summary>
    Private Memoauswahl As Integer
    Private Kontaktwahl As Boolean
    ''' <summary>
    ''' ID_Kontakt and Kontakt_ID are separate fields, so assigning one leaves the other unchanged.
    ''' Both start as Nothing, not an empty string, until they are set.
    ''' </summary>
    Private Kontakt_ID As String
    Private ID_Doku As String
    Private ID_DMS As String
    ''' <summary>
    ''' Receives the text "False" while CheckBoxPersonen is checked and "True" after it is
    ''' unchecked.
    ''' </summary>
    Private AddKontakt As String
    ''' <summary>
    ''' Separate from the Status column. The search lists main contacts with column Status '1' and
    ''' sub-persons with '0'.
    ''' </summary>
    Private Status As Integer
    ''' <summary>
    ''' This is Public so code outside the form can set the category. If nobody sets it, it stays 0.
    ''' </summary>
    Public Kontaktkategorie As Integer
    Private index As Integer

    ''' <summary>
    ''' Sleep blocks the calling thread for the given number of milliseconds. Called from an event
    ''' handler, it freezes this form, including repainting, until it returns.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

End Class
