' Handles the menus and toolbars of the main MDI window. Most handlers either open a dialog or
' show a dockable form, placing it in DockPanel_Standardansicht or inside the overview's own
' DockPanel_Übersicht. Edit commands act on the focused TextBox, ComboBox or RichTextBox of the
' active MDI child. Telephony works in two steps: the myPhoner state event records call data in
' shared fields and raises timerflag, then Timer1_Tick consumes the flag and redraws the phone
' toolbar through update_text. The Annehmen button reads the same PhonerStatus to decide whether
' to dial or answer. Plugin items are merged into two navigation dropdowns each time they open,
' and relicensing deletes the license file and restarts the application.
Imports System
Imports System.Drawing.Printing
Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports CRM.Functions
Imports Phoner
Imports System.IO.Ports
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Interop
Imports LumiSoft.Net.POP3.Client
Imports SA_Tools
Imports LumiSoft.Net
Imports System.Security.Cryptography
Imports System.Windows.Forms.Calendar
Imports ZedGraph

Partial Public Class MDI
    Inherits System.Windows.Forms.Form

#Region "Funktionen"
    ''' <summary>
    ''' Resolves a persisted layout entry, given as a full type name string, back to the existing
    ''' default instance of that form. The names use the same GetType().ToString form, so a layout
    ''' entry is restored into the one shared form instead of a new copy. Comparison is exact and
    ''' case-sensitive, and the first matching branch wins.
    ''' </summary>
    Private Function GetContentFromPersistString(persistString As String) As IDockContent

        If persistString = GetType(Übersicht).ToString Then
            Return Übersicht
        ElseIf persistString = GetType(Email).ToString Then
            Return Email
        ElseIf persistString = GetType(Kalender).ToString Then
            Return Kalender
        ElseIf persistString = GetType(Kontakt).ToString Then
            Return Kontakt
        ElseIf persistString = GetType(Pferde_Boxen).ToString Then
            Return Pferde_Boxen
        ElseIf persistString = GetType(Kalender).ToString Then
            Return Kalender
        ElseIf persistString = GetType(DMS).ToString Then
            Return DMS
        ElseIf persistString = GetType(Navigation).ToString Then
            Return Navigation
        ElseIf persistString = GetType(Übersicht_Email).ToString Then
            Return Übersicht_Email
        ElseIf persistString = GetType(Übersicht_Geburtstage).ToString Then
            Return Übersicht_Geburtstage
        ElseIf persistString = GetType(Übersicht_Termine).ToString Then
            Return Übersicht_Termine
        ElseIf persistString = GetType(Übersicht_Wiedervorlage).ToString Then
            Return Übersicht_Wiedervorlage
        ElseIf persistString = GetType(Übersicht_Reitstunden).ToString Then
            Return Übersicht_Reitstunden
        ElseIf persistString = GetType(Übersicht_Pferde_Termine).ToString Then
            Return Übersicht_Pferde_Termine
        ElseIf persistString = GetType(Übersicht_Aufgaben).ToString Then
            Return Übersicht_Aufgaben
        ElseIf persistString = GetType(Übersicht_Tr_Stuten).ToString Then
            Return Übersicht_Tr_Stuten
        ElseIf persistString = GetType(Übersicht_Bestand).ToString Then
            Return Übersicht_Bestand
        ElseIf persistString = GetType(Übersicht_Pferde_Impf_Termine).ToString Then
            Return Übersicht_Pferde_Impf_Termine
        ElseIf persistString = GetType(Übersicht_Pferde_Schmied_Termine).ToString Then
            Return Übersicht_Pferde_Schmied_Termine
        ElseIf persistString = GetType(Übersicht_Beritt).ToString Then
            Return Übersicht_Beritt
        Else
            ' A name that matches no known form is split on commas, and Nothing is returned when
            ' it does not have exactly three parts.
            Dim parsedStrings() As String = persistString.Split(New Char() {","c})
            If parsedStrings.Length <> 3 Then
                Return Nothing
            End If
        End If

    End Function

    ''' <summary>
    ''' Opens the DMS form as a tabbed document in the main dock panel, the same target used for the
    ''' overview.
    ''' </summary>
    Private Sub ToolStripButton_Nav_DMS_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Nav_DMS.Click
        DMS.Show(DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    Private Sub QuelleWählToolStripMenuItem_Click_1(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles QuelleWählToolStripMenuItem.Click
        ' Opens the TWAIN source selection dialog, owned by this window through its handle so it
        ' stays in front of the main form.
        EZTwain.SelectImageSource(Me.Handle)
    End Sub

    Private Sub ScanControlToolStripMenuItem_Click_1(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles ScanControlToolStripMenuItem.Click
        ' The menu tick mirrors the scanner UI state. While the item is unchecked, the next click
        ' turns the scanner's own dialogs on and ticks it; the click after that hides them again.
        If ScanControlToolStripMenuItem.Checked = False Then
            EZTwain.SetHideUI(0)    ' Show scanner's UI dialogs
            ScanControlToolStripMenuItem.Checked = True
        Else
            EZTwain.SetHideUI(1)    ' Hide scanner's UI dialogs from now on
            ScanControlToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Settings are written before Close is called, so they are already saved when the form and
        ' its children begin to close.
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        Dim DatenObjekt As New DataObject
        ' Without an active MDI child the handler leaves the clipboard untouched. TypeName returns
        ' the exact runtime class name, so only these three classes match; a class derived from
        ' TextBox, for example, does not enter any branch.
        If Me.ActiveMdiChild Is Nothing Then Exit Sub
        Select Case TypeName(Me.ActiveMdiChild.ActiveControl)
            Case "TextBox"
                ' The selected text is stored before the selection is cleared; in the opposite
                ' order an empty string would be copied.
                DatenObjekt.SetData(DirectCast(Me.ActiveMdiChild.ActiveControl, TextBox).SelectedText)
                DirectCast(Me.ActiveMdiChild.ActiveControl, TextBox).SelectedText = ""
            Case "ComboBox"
                DatenObjekt.SetData(DirectCast(Me.ActiveMdiChild.ActiveControl, ComboBox).SelectedText)
                DirectCast(Me.ActiveMdiChild.ActiveControl, ComboBox).SelectedText = ""
            Case "RichTextBox"
                DatenObjekt.SetData(DirectCast(Me.ActiveMdiChild.ActiveControl, RichTextBox).SelectedText)
                DirectCast(Me.ActiveMdiChild.ActiveControl, RichTextBox).SelectedText = ""
        End Select
        Clipboard.SetDataObject(DatenObjekt)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim DatenObjekt As New DataObject
        If Me.ActiveMdiChild Is Nothing Then Exit Sub
        ' Same dispatch as Cut, but the selection in the control is left as it is.
        Select Case TypeName(Me.ActiveMdiChild.ActiveControl)
            Case "TextBox"
                DatenObjekt.SetData(DirectCast(Me.ActiveMdiChild.ActiveControl, TextBox).SelectedText)
            Case "ComboBox"
                DatenObjekt.SetData(DirectCast(Me.ActiveMdiChild.ActiveControl, ComboBox).SelectedText)

            Case "RichTextBox"
                DatenObjekt.SetData(DirectCast(Me.ActiveMdiChild.ActiveControl, RichTextBox).SelectedText)

        End Select
        Clipboard.SetDataObject(DatenObjekt)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        Dim DatenObjekt As New DataObject
        ' Only text content is pasted; it replaces the current selection, or is inserted at the
        ' caret when nothing is selected.
        If Me.ActiveMdiChild IsNot Nothing Then
            Try
                Select Case TypeName(Me.ActiveMdiChild.ActiveControl)
                    Case "TextBox"
                        ' sicherstellen, dass das aktive Textfeld existiert!
                        Dim txtFeld As TextBox =
                            DirectCast(Me.ActiveMdiChild.ActiveControl,
                            TextBox)
                        If txtFeld IsNot Nothing Then
                            Dim MeineClipboardDaten As IDataObject =
                                Clipboard.GetDataObject()
                            ' Clipboard content without a text format, such as an image or a file
                            ' list, is ignored without any message.
                            If MeineClipboardDaten.GetDataPresent(DataFormats.Text) Then
                                txtFeld.SelectedText =
                                    MeineClipboardDaten.GetData(DataFormats.Text).ToString()
                            End If
                        End If
                    Case "ComboBox"
                        ' sicherstellen, dass die aktive Combobox existiert!
                        Dim CmbFeld As ComboBox =
                            DirectCast(Me.ActiveMdiChild.ActiveControl,
                            ComboBox)
                        If CmbFeld IsNot Nothing Then
                            Dim MeineClipboardDaten As IDataObject =
                                Clipboard.GetDataObject()
                            If MeineClipboardDaten.GetDataPresent(DataFormats.Text) Then
                                CmbFeld.SelectedText =
                                    MeineClipboardDaten.GetData(DataFormats.Text).ToString()
                            End If
                        End If
                    Case "RichTextBox"
                        ' sicherstellen, dass die aktive RichTextBox existiert!
                        Dim RTBFeld As RichTextBox =
                            DirectCast(Me.ActiveMdiChild.ActiveControl,
                            RichTextBox)
                        If RTBFeld IsNot Nothing Then
                            Dim MeineClipboardDaten As IDataObject =
                                Clipboard.GetDataObject()
                            If MeineClipboardDaten.GetDataPresent(DataFormats.Text) Then
                                RTBFeld.SelectedText =
                                    MeineClipboardDaten.GetData(DataFormats.Text).ToString()
                            End If
                        End If
                End Select
            Catch
                ' Any exception raised while reading the clipboard or writing into the control
                ' ends here with one generic message; for example, the clipboard may be held open
                ' by another process.
                MessageBox.Show("Fehler beim Einfügen von Daten.")
            End Try
        End If
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        ' The four layout commands arrange only the forms in MdiChildren.
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next

        ' falls alle Änderungen gespeichert wurden, Übersichtsseite aufrufend
        Übersicht.Show(DockPanel_Standardansicht, DockState.Document)

        'aktualisierung der Kalenderdaten
        Kalender_neu.Benutzer = Benutzer_ID
        ' After the children are closed, both calendar forms receive the current Benutzer_ID again
        ' through their Benutzer property.
        Kalender.Benutzer = Benutzer_ID
    End Sub

    Private Sub SchließenToolStripMenuItem_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles SchließenToolStripMenuItem.Click
        ' With no active child, ActiveMdiChild is Nothing and Close throws; the empty Catch
        ' swallows that, so the command simply does nothing.
        Try
            Me.ActiveMdiChild.Close()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub FenstereinstellungenSpeichernToolStripMenuItem1_Click(ByVal sender As Object,
        ByVal e As EventArgs) Handles FenstereinstellungenSpeichernToolStripMenuItem1.Click

        ' The main layout is written to DockPanel.config next to the executable. The overview's
        ' inner dock panel is saved separately to its own configFile path, so the two layouts are
        ' stored and must be restored from two different files.
        Dim configFile As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "DockPanel.config")
        DockPanel_Standardansicht.SaveAsXml(configFile)
        Übersicht.DockPanel_Übersicht.SaveAsXml(Übersicht.configFile)
    End Sub


    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object,
                                               ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' Visibility is taken from the item's Checked state as it stands after the click, so the
        ' toolbar follows the menu tick.
        ToolStripPhoner.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object,
                                                 ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub


    ''' <summary>
    ''' One handler serves three controls: a split button, a menu item and a navigation button all
    ''' open the overview as a document tab.
    ''' </summary>
    Private Sub ÜbersichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripSplitButton1.Click, ÜbersichtToolStripMenuItem.Click, ToolStrip_Nav_Uebersicht.Click
        Übersicht.Show(DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub NavigationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NavigationToolStripMenuItem.Click
        ' Navigation docks at the left edge of the main panel rather than as a document tab.
        Navigation.Show(DockPanel_Standardansicht, DockState.DockLeft)
    End Sub

    ''' <summary>
    ''' The Übersicht_* panes are shown inside the overview form's own DockPanel_Übersicht, not in
    ''' the main panel. They therefore move with the overview and are saved with its layout file.
    ''' </summary>
    Private Sub OffeneAufgabenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OffeneAufgabenToolStripMenuItem.Click

        Übersicht_Aufgaben.Show(Übersicht.DockPanel_Übersicht, DockState.DockRight)

    End Sub

    Private Sub TerminePferdeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TerminePferdeToolStripMenuItem.Click

        Übersicht_Pferde_Termine.Show(Übersicht.DockPanel_Übersicht, DockState.DockRight)

    End Sub

    Private Sub ImpfungenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpfungenToolStripMenuItem.Click

        Übersicht_Pferde_Impf_Termine.Show(Übersicht.DockPanel_Übersicht, DockState.DockRight)

    End Sub

    Private Sub SchmiedtermineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchmiedtermineToolStripMenuItem.Click

        Übersicht_Pferde_Schmied_Termine.Show(Übersicht.DockPanel_Übersicht, DockState.DockRight)

    End Sub

    Private Sub ReitstundenHeuteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReitstundenHeuteToolStripMenuItem.Click

        Übersicht_Reitstunden.Show(Übersicht.DockPanel_Übersicht, DockState.DockRight)

    End Sub

    ''' <summary>
    ''' Beritt docks at the top of the overview, while the other fixed panes dock at the right.
    ''' </summary>
    Private Sub BerittHeuteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerittHeuteToolStripMenuItem.Click

        Übersicht_Beritt.Show(Übersicht.DockPanel_Übersicht, DockState.DockTop)

    End Sub

    Private Sub AktuellerBestandToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuellerBestandToolStripMenuItem.Click

        Übersicht_Bestand.Show(Übersicht.DockPanel_Übersicht, DockState.DockRight)

    End Sub

    Private Sub TrächtigeStutenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrächtigeStutenToolStripMenuItem.Click

        Übersicht_Tr_Stuten.Show(Übersicht.DockPanel_Übersicht, DockState.DockRight)

    End Sub

    Private Sub OffeneTermineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OffeneTermineToolStripMenuItem.Click

        Übersicht_Termine.Show(Übersicht.DockPanel_Übersicht, DockState.DockRightAutoHide)
        ' Show only adds the tab of an auto-hide panel; sliding it out shows the list now.
        Übersicht.DockPanel_Übersicht.ActiveAutoHideContent = Übersicht_Termine

    End Sub

    ''' <summary>
    ''' Same auto-hide pattern as the open appointments pane: Show adds the tab, and setting
    ''' ActiveAutoHideContent slides it open straight away.
    ''' </summary>
    Private Sub GebutstageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GebutstageToolStripMenuItem.Click

        Übersicht_Geburtstage.Show(Übersicht.DockPanel_Übersicht, DockState.DockRightAutoHide)
        Übersicht.DockPanel_Übersicht.ActiveAutoHideContent = Übersicht_Geburtstage

    End Sub

    ''' <summary>
    ''' Unread emails use the bottom auto-hide strip instead of the right one.
    ''' </summary>
    Private Sub UngeleseneEmailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UngeleseneEmailsToolStripMenuItem.Click

        Übersicht_Email.Show(Übersicht.DockPanel_Übersicht, DockState.DockBottomAutoHide)
        Übersicht.DockPanel_Übersicht.ActiveAutoHideContent = Übersicht_Email

    End Sub

    Private Sub DokumentenwiedervorlageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DokumentenwiedervorlageToolStripMenuItem.Click

        Übersicht_Wiedervorlage.Show(Übersicht.DockPanel_Übersicht, DockState.DockRightAutoHide)
        Übersicht.DockPanel_Übersicht.ActiveAutoHideContent = Übersicht_Wiedervorlage

    End Sub

    Private Sub EmailKontenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmailKontenToolStripMenuItem.Click
        ' Access depends on position 36 of RechteString being "J"; any other character makes the
        ' click do nothing, without a message.
        If RechteString(36) = "J" Then
            Email_Konten.ShowDialog()

        End If

    End Sub

    Private Sub EmailSignaturenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmailSignaturenToolStripMenuItem.Click

        ' Same rule as for email accounts, checked at position 37.
        If RechteString(37) = "J" Then
            Email_Signatur.ShowDialog()

        End If

    End Sub

    Private Sub MandantVerwaltenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MandantVerwaltenToolStripMenuItem.Click
        ' A new Mandant dialog is created on each click. Once it closes, LadeMandantVariablen(1)
        ' runs whatever the dialog result was.
        Dim manadant As New Mandant
        manadant.ShowDialog()
        LadeMandantVariablen(1)

    End Sub

    Private Sub OnlineupdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineupdateToolStripMenuItem.Click


        Dim update As New AutoUpdate

        ' When CheckEquusCRMUpdate returns True, the first running process named "AlvoRa" is
        ' ended, and then this window closes. Only the first process with that name is handled.
        If update.CheckEquusCRMUpdate(CommandLine) = True Then
            Dim shells As Process() = Process.GetProcessesByName("AlvoRa")
            If shells.Length > 0 Then
                shells(0).Kill()
                ' WaitForExit blocks until that process has ended, so it is gone before Close
                ' runs.
                shells(0).WaitForExit()
            End If

            Me.Close()
        Else
            MessageBox.Show("EquusCRM befindet sich auf dem neusten Stand. ", "OnlineUpdate", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If


    End Sub

    Private Sub MeinPasswortÄndernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MeinPasswortÄndernToolStripMenuItem.Click

        Dim u_p As New User_Passwort

        ' The current user's id is handed to the dialog before it is shown.
        u_p.id(Benutzer_ID)
        u_p.ShowDialog()


    End Sub

    Private Sub BenutzerAbmeldenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BenutzerAbmeldenToolStripMenuItem.Click

        Abmelden()

    End Sub

    Private Sub TestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestToolStripMenuItem.Click
        ' Opens the MS SQL configuration directly, whatever the license type.
        DB_Konfiguration_MSSQL_Server.ShowDialog()
    End Sub

    Private Sub KonfigurationToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles KonfigurationToolStripMenuItem1.Click

        Dim lizenz As New Lizenz
        ' The license type selects the database dialog. Types 0 and 16 open SQLite; 1, 2, 17 and
        ' 18 open MS SQL Server; 3, 4, 19 and 20 open MySQL. For example, type 17 opens the MS SQL
        ' dialog, and any value not listed opens nothing.
        Dim ltyp As Integer = lizenz.LizenzTyp()

        Select Case ltyp

            Case 0, 16
                DB_Konfiguration_SQLite.ShowDialog()

            Case 1, 2, 17, 18
                DB_Konfiguration_MSSQL_Server.ShowDialog()

            Case 3, 4, 19, 20
                DB_Konfiguration_MYSQL.ShowDialog()

        End Select


    End Sub

    Private Sub UpdateToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UpdateToolStripMenuItem1.Click

        DBUpdate()


    End Sub

    ''' <summary>
    ''' Bringt die Datenbank auf den Stand des Programms, wie MDI_Load es beim Start tut
    ''' </summary>
    Public Sub DBUpdate()
        ' This form connects first, then a separate DB_Update instance opens its own connection
        ' and applies the update for the current DatenbankString and DatenbankID.
        DBconnect()
        Dim DBU As New DB_Update
        DBU.DBconnect()
        DBU.DBUpdate(DatenbankString, DatenbankID)
    End Sub

    Private Sub MySQLConfigToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MySQLConfigToolStripMenuItem.Click
        DB_Konfiguration_MYSQL.ShowDialog()
    End Sub

    Private Sub ÜberEquusCRMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜberEquusCRMToolStripMenuItem.Click
        AboutBox.ShowDialog()
    End Sub

    Private Sub OutlookAbgleichenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OutlookAbgleichenToolStripMenuItem.Click


        ' A fresh OutlookDaten connects to the database, then calendar and contact transfer run
        ' one after the other, calendar first.
        Dim outlook As New OutlookDaten
        outlook.DBconnect()
        outlook.EquusCRM_Kalender_to_Outlook()
        outlook.EquusCRM_Kontakte_to_Oulook()

    End Sub

    Private Sub LizenzierungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LizenzierungToolStripMenuItem.Click

        Dim dlgr As DialogResult

        ' The default button is No (Button2), so pressing Enter leaves the license unchanged.
        dlgr = MessageBox.Show("Möchten Sie EquusCRM neu lizenzieren?", "Lizenzierung", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If dlgr = Windows.Forms.DialogResult.No Then
            Exit Sub

        Else
            ' Removing the demo license entry from the database is best effort: any exception is
            ' ignored, so the file deletion and the restart still happen.
            Try

                Dim lizenz As New Lizenz()
                lizenz.Delete_License_DB(lizenz.Demo_Lizenznummer)

            Catch ex As Exception

            End Try

            ' Equus_user.lic lives in the machine-wide CommonApplicationData folder, so deleting
            ' it affects every user of this computer. File.Delete does not throw when the file is
            ' already missing.
            Dim path As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
            Dim fpath As String = path + "\Equus_user.lic"

            File.Delete(fpath)


            ' Application.Restart shuts the application down and starts a new instance.
            Application.Restart()


        End If


    End Sub

    Private Sub TestbuchungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestbuchungToolStripMenuItem.Click

        ' Runs the automatic posting routine directly from the menu.
        Auto_Posten_Buchung()

    End Sub

    Private Sub TrainingsboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrainingsboardToolStripMenuItem.Click

        ' Shows the training board as a document tab in the main dock panel.
        Pferde_Training_Lot_Board.Show(DockPanel_Standardansicht, DockState.Document)
    End Sub


#End Region
#Region "Telefon"

    ''' <summary>
    ''' Runs when the phone library reports a state change, and only records data here; the toolbar
    ''' labels are updated later in Timer1_Tick. PhonerStatus, Direction, CallerID and CalledID are
    ''' the fields passed to GetCallInfo, and update_text reads them afterwards.
    ''' </summary>
    Private Sub myPhoner_OnChangeState(CallID As Integer) Handles myPhoner.OnChangeState

        ' CallID 0 skips the lookup entirely, but the refresh flag is still raised below.
        If CallID <> 0 Then
            Try


                If myPhoner.GetCallInfo(CallID, PhonerStatus, Direction, CallerID, CalledID) Then
                    ' Both ids point to the same call, so the answer and hang-up actions target
                    ' the call that last changed state.
                    AnnahmeID = CallID
                    AuflegenID = CallID


                End If


            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        ' Set in every case, even when the lookup fails, so the next timer tick redraws from
        ' whatever the state fields currently hold.
        timerflag = True

    End Sub



    Private Sub ToolStripLabel_Telefon_Richtung_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Maps Direction and PhonerStatus onto the phone toolbar. Errors are shown in a message box
    ''' instead of being passed on to the timer.
    ''' </summary>
    Private Function update_text()
        Try

            Select Case Direction

                Case TDirection.dirIN
                    ToolStripLabel_Telefon_Richtung.Text = "Eingehend"
                Case TDirection.dirOUT
                    ToolStripLabel_Telefon_Richtung.Text = "Ausgehend"
                    ' An outgoing call also resets the name label's Tag to 0.
                    ToolStripLabel_Telefon_Name.Tag = 0

            End Select
            Select Case PhonerStatus
                Case TCallState.csIdle
                    ' On idle, the hang-up button is clicked programmatically, the call button
                    ' switches back to dialing mode, and the window stops staying on top.
                    ToolStripButton_Telefon_Auflegen.PerformClick()
                    ToolStripLabel_Telefon_Status.Text = "Standby"
                    ToolStripButton_Telefon_Annehmen.Text = "Wählen"
                    Me.TopMost = False
                Case TCallState.csRinging
                    Dim tmp_nr As String = CallerID

                    ToolStripLabel_Zeit.Text = DateTime.Now
                    ToolStripButton_Telefon_Annehmen.Text = "Annehmen"
                    ' While a call is ringing the window stays on top of other windows, so the
                    ' incoming call is visible.
                    Me.TopMost = True

                    ' A caller id of "0" or only blanks is shown as unknown, and no contact lookup
                    ' is made.
                    If tmp_nr = "0" Or Trim(tmp_nr) = "" Then
                        ToolStripTextBox_Nummer.Text = "Unbekannte Nummer"
                    Else

                        ' Cleans the caller id before the contact lookup. Example: "(711)
                        ' 555.12@x" is cut at "@" to "(711) 555.12"; "(" becomes "0" giving "0711)
                        ' 555.12"; ")" becomes "-" giving "0711- 555.12"; dots are removed giving
                        ' "0711- 55512"; spaces are removed giving "0711-55512".
                        Dim words As String() = tmp_nr.Split(New Char() {"@"c})

                        Dim word As String = words(0)
                        tmp_nr = word
                        tmp_nr = tmp_nr.Replace("(", "0")
                        tmp_nr = tmp_nr.Replace(")", "-")
                        tmp_nr = tmp_nr.Replace(".", "")
                        tmp_nr = tmp_nr.Replace(" ", "")

                        ToolStripTextBox_Nummer.Text = tmp_nr
                        ' The cleaned number, not the raw caller id, is passed to TelefonKontakt.
                        TelefonKontakt(tmp_nr)
                        ToolStripLabel_Zeit.Text = DateTime.Now
                    End If
                    ToolStripLabel_Telefon_Status.Text = "Anruf"

                Case TCallState.csConnecting
                    ToolStripLabel_Telefon_Status.Text = "Verbinden"


                Case TCallState.csConnected
                    ToolStripLabel_Telefon_Status.Text = "Verbunden"
                Case TCallState.csDisconnected
                    ToolStripLabel_Telefon_Status.Text = "Getrennt"
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Polling: without a pending state change the tick does nothing.
        If timerflag = False Then


            Return
        End If
        ' The flag is cleared before redrawing, so a state change that arrives during update_text
        ' raises it again and is handled on the next tick.
        timerflag = False
        update_text()

    End Sub


    Private Sub ToolStripButton_Telefon_Annehmen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Telefon_Annehmen.Click

        ' The same button dials or answers depending on PhonerStatus; in the connecting, connected
        ' and disconnected states a click does nothing.
        Select Case PhonerStatus
            Case TCallState.csIdle

                number = ToolStripTextBox_Nummer.Text
                ' An empty number box cancels dialing.
                If number = String.Empty Then
                    Exit Sub
                Else
                    myPhoner.MakeCall(number)
                    ' After dialing, this button and the contact form's phone and mobile buttons
                    ' are disabled, so a second call cannot be started from them.
                    ToolStripButton_Telefon_Annehmen.Enabled = False
                    Kontakt.Butt_Kontakt_Handy.Enabled = False
                    Kontakt.Butt_Kontakt_Telefon.Enabled = False

                End If

                'Annehmen
            Case TCallState.csRinging
                ' Answers the call whose id OnChangeState stored in AnnahmeID.
                myPhoner.AnswerCall(AnnahmeID)

            Case TCallState.csConnecting

            Case TCallState.csConnected

            Case TCallState.csDisconnected

        End Select
    End Sub

#End Region


#Region "Menulist"


    Private Sub ToolStripSplitButton_Nav_Pferdeverwaltung_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripSplitButton_Nav_Pferdeverwaltung.DropDownOpening

        ' Items registered by plugins under key 5000 are added to this dropdown.
        Dim menulist_5000 As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(5000)
        Dim menulist_NAV_Pferdeverwaltung As New List(Of ToolStripMenuItem)


        For Each kun As ToolStripMenuItem In ToolStripSplitButton_Nav_Pferdeverwaltung.DropDownItems
            Try

                menulist_NAV_Pferdeverwaltung.Add(kun)

            Catch ex As Exception

            End Try


        Next

        ' The dropdown is rebuilt on every opening: it is cleared, then filled with the stored
        ' base list menulist_NAV_Pferdeverwaltung_old followed by the plugin items. Clearing first
        ' keeps plugin items from piling up across openings.
        ToolStripSplitButton_Nav_Pferdeverwaltung.DropDownItems.Clear()

        ToolStripSplitButton_Nav_Pferdeverwaltung.DropDownItems.AddRange(menulist_NAV_Pferdeverwaltung_old.ToArray)

        ToolStripSplitButton_Nav_Pferdeverwaltung.DropDownItems.AddRange(menulist_5000.ToArray)


    End Sub

    Private Sub ToolStripSplitButton_Nav_Reitstunden_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripSplitButton_Nav_Reitstunden.DropDownOpening

        ' Same rebuild as the horse dropdown, here with plugin key 6000 and the stored base list
        ' menulist_NAV_Reitstunden_old.
        Dim menulist_6000 As List(Of ToolStripMenuItem) = PluginManager.Instance.GetPluginManuItemList(6000)
        Dim menulist_NAY_Reitstunden As New List(Of ToolStripMenuItem)


        For Each kun As ToolStripMenuItem In ToolStripSplitButton_Nav_Reitstunden.DropDownItems
            Try

                menulist_NAY_Reitstunden.Add(kun)

            Catch ex As Exception

            End Try


        Next

        ' Clearing before AddRange keeps each opening from adding the plugin entries a second
        ' time.
        ToolStripSplitButton_Nav_Reitstunden.DropDownItems.Clear()

        ToolStripSplitButton_Nav_Reitstunden.DropDownItems.AddRange(menulist_NAV_Reitstunden_old.ToArray)

        ToolStripSplitButton_Nav_Reitstunden.DropDownItems.AddRange(menulist_6000.ToArray)

    End Sub

#End Region

#Region "INI"

    Private Sub Button_Neu_lizenzieren_Click(sender As Object, e As EventArgs) Handles Button_Neu_lizenzieren.Click
        ' Deletes the license file in CommonApplicationData and restarts. Unlike the menu command,
        ' it asks no confirmation and leaves the license entry in the database untouched.
        Dim path As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData)
        Dim fpath As String = path + "\Equus_user.lic"

        File.Delete(fpath)


        Application.Restart()
    End Sub

#End Region


End Class
