' Fills the rights checkboxes of the user form from the flags held in RechteString, so that each
' checkbox shows whether its position holds "J". SetRechte works one group box at a time. It first
' unchecks every CheckBox sitting directly in that group, then re-checks only the boxes whose flag
' is "J". The mapping from position to checkbox is written out line by line and does not follow
' numeric order: later positions such as 109, 113 or 119 are placed in the group of the checkbox
' they drive. RechteString has to be filled before the call, because every check reads it
' directly.
Imports System.Drawing.Printing
Imports WeifenLuo.WinFormsUI.Docking

Partial Class EquusUser
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent
    ''' <summary>
    ''' Declared as a Function but never returns a value, so callers get Nothing; its only effect is
    ''' on the checkbox states. Every position from 0 through 119 is read, so RechteString needs at
    ''' least 120 entries. If it is a string or array that is shorter, the read of position 119
    ''' fails. That read comes right after position 9, so the navigation group would already be
    ''' cleared and partly refilled while every later group keeps its old state.
    ''' </summary>
    Public Function SetRechte()
        Dim eControl As Control
        ' This loop resets the group: only direct children of the group box are visited, so a
        ' CheckBox inside a nested panel would keep its old state. Clearing first is what makes a
        ' withdrawn right show as unchecked, because the blocks below only ever set Checked to
        ' True. WinForms raises CheckedChanged only when the value actually changes, so handlers
        ' on these boxes can fire both here and in the blocks below.
        For Each eControl In GroupBox_Navigation_Rechte.Controls
            If TypeOf eControl Is CheckBox Then
                CType(eControl, CheckBox).Checked = False
            End If
        Next

        ' Each test is an exact match against "J". Any other content, such as "N" or a blank,
        ' leaves the box unchecked from the reset. Example: position 0 holds "J" and position 1
        ' holds "N", so Kontakte ends checked and Termine stays cleared.
        If RechteString(0) = "J" Then
            CheckBox_Navigation_Kontakte.Checked = True
        End If
        If RechteString(1) = "J" Then
            CheckBox_Navigation_Termine.Checked = True
        End If
        If RechteString(2) = "J" Then
            CheckBox_Navigation_DMS.Checked = True
        End If
        If RechteString(3) = "J" Then
            CheckBox_Navigation_Email.Checked = True
        End If
        If RechteString(4) = "J" Then
            CheckBox_Navigation_Pferdeverwaltung.Checked = True
        End If
        If RechteString(5) = "J" Then
            CheckBox_Navigation_Pferde.Checked = True
        End If
        If RechteString(6) = "J" Then
            CheckBox_Navigation_Boxen.Checked = True
        End If
        If RechteString(7) = "J" Then
            CheckBox_Navigation_Belegung.Checked = True
        End If
        If RechteString(8) = "J" Then
            CheckBox_Navigation_Gastboxen.Checked = True
        End If
        If RechteString(9) = "J" Then
            CheckBox_Navigation_Bestandsbuch.Checked = True
        End If
        ' Position 119 is the highest index read, yet it sits between positions 9 and 10. The
        ' blocks follow the grouping of the checkboxes, not the numbering, so the index in each
        ' test is the only link between a flag and its box.
        If RechteString(119) = "J" Then
            CheckBox_Nav_Stallplan.Checked = True
        End If
        If RechteString(10) = "J" Then
            CheckBox_Navigation_Ausbildung.Checked = True
        End If
        If RechteString(11) = "J" Then
            CheckBox_Navigation_Reitstundenliste.Checked = True
        End If
        If RechteString(12) = "J" Then
            CheckBox_Navigation_Reitkarte.Checked = True
        End If
        ' Position 109 drives the training navigation box although its neighbours are 11 and 12.
        ' Changing a number in any of these tests makes the box show a different flag.
        If RechteString(109) = "J" Then
            CheckBox_Navigation_AusbildungTraining.Checked = True
        End If
        If RechteString(13) = "J" Then
            CheckBox_Navigation_Finanzen.Checked = True
        End If
        If RechteString(14) = "J" Then
            CheckBox_Navigation_offene_Posten.Checked = True
        End If
        If RechteString(15) = "J" Then
            CheckBox_Navigation_Postenjournal.Checked = True
        End If
        If RechteString(16) = "J" Then
            CheckBox_Navigation_Autom_Posten.Checked = True
        End If
        ' Positions 87 to 90 belong to the invoice navigation boxes. The invoice actions further
        ' down use 91 to 99, so the two runs must not be confused.
        If RechteString(87) = "J" Then
            CheckBox_Navigation_neue_Rechnungen.Checked = True
        End If
        If RechteString(88) = "J" Then
            CheckBox_Navigation_ungb_Rechnungen.Checked = True
        End If
        If RechteString(89) = "J" Then
            CheckBox_Navigation_geb_Rechnungen.Checked = True
        End If
        If RechteString(90) = "J" Then
            CheckBox_Navigation_Rechnungsjournal.Checked = True
        End If

        ' Positions 106 and 107 close the navigation group. Nothing between 91 and 105 is read
        ' here.
        If RechteString(106) = "J" Then
            CheckBox_Navigation_Artikelverwaltung.Checked = True
        End If
        If RechteString(107) = "J" Then
            CheckBox_Navigation_Kassenbuch.Checked = True
        End If
        '-------------------------------XX------------
        Dim eControl1 As Control
        ' Same clear-then-set pattern for the contact rights. Each group is reset just before its
        ' own flags are applied, so one group's result never depends on another's.
        For Each eControl1 In GroupBox_Rechte_Kontakt.Controls
            If TypeOf eControl1 Is CheckBox Then
                CType(eControl1, CheckBox).Checked = False
            End If
        Next

        If RechteString(17) = "J" Then
            CheckBox_Kontakt_Neu_Kontakt.Checked = True
        End If
        If RechteString(18) = "J" Then
            CheckBox_Kontakt_Neu_Person.Checked = True
        End If
        If RechteString(19) = "J" Then
            CheckBox_Kontakt_Ändern.Checked = True
        End If
        If RechteString(20) = "J" Then
            CheckBox_Kontakt_Löschen.Checked = True
        End If
        If RechteString(21) = "J" Then
            CheckBox_Kontakt_Memo.Checked = True
        End If
        If RechteString(22) = "J" Then
            CheckBox_Kontakt_Details.Checked = True
        End If
        If RechteString(23) = "J" Then
            CheckBox_Kontakt_Kategorie_neu.Checked = True
        End If
        If RechteString(24) = "J" Then
            CheckBox_Kontakt_Kategorie_umbenennen.Checked = True
        End If
        If RechteString(25) = "J" Then
            CheckBox_Kontakt_Kategorie_löschen.Checked = True
        End If
        ' Position 113 is the only contact flag outside the run 17 to 25.
        If RechteString(113) = "J" Then
            CheckBox_Kontakt_Ressourcen.Checked = True
        End If
        '---------------------------------------------
        Dim eControl2 As Control
        ' This group holds both appointment and task checkboxes, so one reset clears both kinds
        ' before either is set.
        For Each eControl2 In GroupBox_Rechte_Kalender_Aufgaben.Controls
            If TypeOf eControl2 Is CheckBox Then
                CType(eControl2, CheckBox).Checked = False
            End If
        Next

        If RechteString(26) = "J" Then
            CheckBox_Termine_Neu.Checked = True
        End If
        If RechteString(27) = "J" Then
            CheckBox_Termine_ändern.Checked = True
        End If
        If RechteString(28) = "J" Then
            CheckBox_Termine_löschen.Checked = True
        End If
        If RechteString(29) = "J" Then
            CheckBox_Termine_Details.Checked = True
        End If
        If RechteString(30) = "J" Then
            CheckBox_Termine_Zuweisung.Checked = True
        End If
        ' Positions 85 and 73 are read between 30 and 31. The appointment boxes therefore use 26
        ' to 30 plus 85 and 73, and the task boxes use 31 to 35 plus 74.
        If RechteString(85) = "J" Then
            CheckBox_Termine_Benutzer.Checked = True
        End If
        If RechteString(73) = "J" Then
            CheckBox_Termine_Benutzer_Zuweisung.Checked = True
        End If
        If RechteString(31) = "J" Then
            CheckBox_Aufgabe_neu.Checked = True
        End If
        If RechteString(32) = "J" Then
            CheckBox_Aufgabe_ändern.Checked = True
        End If
        If RechteString(33) = "J" Then
            CheckBox_Aufgabe_löschen.Checked = True
        End If
        If RechteString(34) = "J" Then
            CheckBox_Aufgabe_Details.Checked = True
        End If
        If RechteString(35) = "J" Then
            CheckBox_Aufgabe_Zuweisung.Checked = True
        End If
        If RechteString(74) = "J" Then
            CheckBox_Aufgabe_Benutzer_Zuweisen.Checked = True
        End If

        '-------------------------------------------------
        Dim eControl3 As Control
        ' The DMS flags form one unbroken run, 75 to 84, in the same order as the checkboxes
        ' below.
        For Each eControl3 In GroupBox_Rechte_DMS.Controls
            If TypeOf eControl3 Is CheckBox Then
                CType(eControl3, CheckBox).Checked = False
            End If
        Next
        If RechteString(75) = "J" Then
            CheckBox_DMS_Neu.Checked = True
        End If
        If RechteString(76) = "J" Then
            CheckBox_DMS_Ändern.Checked = True
        End If
        If RechteString(77) = "J" Then
            CheckBox_DMS_Löschen.Checked = True
        End If
        If RechteString(78) = "J" Then
            CheckBox_DMS_Doku_anzeigen.Checked = True
        End If
        If RechteString(79) = "J" Then
            CheckBox_DMS_Doku_löschen.Checked = True
        End If
        If RechteString(80) = "J" Then
            CheckBox_DMS_Doku_archivieren.Checked = True
        End If
        If RechteString(81) = "J" Then
            CheckBox_DMS_Doku_Drucken.Checked = True
        End If
        If RechteString(82) = "J" Then
            CheckBox_DMS_Kategorie_neu.Checked = True
        End If
        If RechteString(83) = "J" Then
            CheckBox_DMS_Kategorie_umbenennen.Checked = True
        End If
        If RechteString(84) = "J" Then
            CheckBox_DMS_Kategorie_löschen.Checked = True
        End If

        '--------------------------------------------
        Dim eControl4 As Control
        ' The e-mail flags are positions 36 to 40, one per checkbox in this group.
        For Each eControl4 In GroupBox_Rechte_Email.Controls
            If TypeOf eControl4 Is CheckBox Then
                CType(eControl4, CheckBox).Checked = False
            End If
        Next

        If RechteString(36) = "J" Then
            CheckBox_Email_Konto.Checked = True
        End If
        If RechteString(37) = "J" Then
            CheckBox_Email_Signatur.Checked = True
        End If
        If RechteString(38) = "J" Then
            CheckBox_Email_HTML.Checked = True
        End If
        If RechteString(39) = "J" Then
            CheckBox_Email_Datei_öffnen.Checked = True
        End If
        If RechteString(40) = "J" Then
            CheckBox_Email_Datei_versenden.Checked = True
        End If
        '------------------------------------------------------
        Dim eControl5 As Control
        ' The horse flags are positions 41 to 50. Position 46 drives CheckBox_Pferd_Frei_01
        ' exactly like the other flags.
        For Each eControl5 In GroupBox_Rechte_Pferde.Controls
            If TypeOf eControl5 Is CheckBox Then
                CType(eControl5, CheckBox).Checked = False
            End If
        Next
        If RechteString(41) = "J" Then
            CheckBox_Pferd_Neu.Checked = True
        End If
        If RechteString(42) = "J" Then
            CheckBox_Pferd_Ändern.Checked = True
        End If
        If RechteString(43) = "J" Then
            CheckBox_Pferd_Löschen.Checked = True
        End If
        If RechteString(44) = "J" Then
            CheckBox_Pferd_Notiz.Checked = True
        End If
        If RechteString(45) = "J" Then
            CheckBox_Pferd_Drucken.Checked = True
        End If
        If RechteString(46) = "J" Then
            CheckBox_Pferd_Frei_01.Checked = True
        End If
        If RechteString(47) = "J" Then
            CheckBox_Pferd_Details.Checked = True
        End If
        If RechteString(48) = "J" Then
            CheckBox_Pferd_Kategorie_Neu.Checked = True
        End If
        If RechteString(49) = "J" Then
            CheckBox_Pferd_Kategorie_Umbenennen.Checked = True
        End If
        If RechteString(50) = "J" Then
            CheckBox_Pferd_Kategorie_Löschen.Checked = True
        End If
        '---------------------------------------------------
        Dim eControl6 As Control
        ' The box rights use positions 51 to 57. Positions 114 and 118 follow them for
        ' CheckBox_Belegungsübersicht and CheckBox_Stallplan_editieren.
        For Each eControl6 In GroupBox_Rechte_Boxen.Controls
            If TypeOf eControl6 Is CheckBox Then
                CType(eControl6, CheckBox).Checked = False
            End If
        Next
        If RechteString(51) = "J" Then
            CheckBox_Boxen_Neu.Checked = True
        End If
        If RechteString(52) = "J" Then
            CheckBox_Boxen_Ändern.Checked = True
        End If
        If RechteString(53) = "J" Then
            CheckBox_Boxen_Löschen.Checked = True
        End If
        If RechteString(54) = "J" Then
            CheckBox_Boxen_Belegen.Checked = True
        End If
        If RechteString(55) = "J" Then
            CheckBox_Boxen_Kategorie_Neu.Checked = True
        End If
        If RechteString(56) = "J" Then
            CheckBox_Boxen_Kategorie_Umbenennen.Checked = True
        End If
        If RechteString(57) = "J" Then
            CheckBox_Boxen_Kategorie_Löschen.Checked = True
        End If
        If RechteString(114) = "J" Then
            CheckBox_Belegungsübersicht.Checked = True
        End If
        ' Position 118 is separate from position 119, which sets the stable-plan box in the
        ' navigation group. Each of the two checkboxes follows its own flag.
        If RechteString(118) = "J" Then
            CheckBox_Stallplan_editieren.Checked = True
        End If

        '--------------------------------------------------
        Dim eControl7 As Control
        ' The Bestandsbuch group holds the medication checkboxes, fed by positions 58 to 61.
        For Each eControl7 In GroupBox_Rechte_Bestandsbuch.Controls
            If TypeOf eControl7 Is CheckBox Then
                CType(eControl7, CheckBox).Checked = False
            End If
        Next
        If RechteString(58) = "J" Then
            CheckBox_Medikation_Neu.Checked = True
        End If
        If RechteString(59) = "J" Then
            CheckBox_Medikation_Ändern.Checked = True
        End If
        If RechteString(60) = "J" Then
            CheckBox_Medikation_Löschen.Checked = True
        End If
        If RechteString(61) = "J" Then
            CheckBox_Medikation_Drucken.Checked = True
        End If
        'GroupBox Reiten
        Dim eControl8 As Control
        ' The riding group uses positions 62 to 65, then 86 and 115. The last two sit far from the
        ' run because the code places them with the checkboxes they drive.
        For Each eControl8 In GroupBox_Rechte_Reiten.Controls
            If TypeOf eControl8 Is CheckBox Then
                CType(eControl8, CheckBox).Checked = False
            End If
        Next
        If RechteString(62) = "J" Then
            CheckBox_Reitkarte_Neu.Checked = True
        End If
        If RechteString(63) = "J" Then
            CheckBox_Reitkarte_Ändern.Checked = True
        End If
        If RechteString(64) = "J" Then
            CheckBox_Reitkarte_Löschen.Checked = True
        End If
        If RechteString(65) = "J" Then
            CheckBox_Reitstunden_Drucken.Checked = True
        End If
        If RechteString(86) = "J" Then
            CheckBox_Reiten_Preise.Checked = True
        End If

        If RechteString(115) = "J" Then
            CheckBox_Reiten_Vorlagen.Checked = True
        End If

        'GroupBox Finanzen
        Dim eControl9 As Control
        ' The finance group covers two ranges. Positions 66 to 71 drive the posting checkboxes and
        ' 91 to 99 the invoice checkboxes, all cleared together by this one reset.
        For Each eControl9 In GroupBox_Rechte_Finanzen.Controls
            If TypeOf eControl9 Is CheckBox Then
                CType(eControl9, CheckBox).Checked = False
            End If
        Next

        If RechteString(66) = "J" Then
            CheckBox_Finanzen_Posten_Neu.Checked = True
        End If
        If RechteString(67) = "J" Then
            CheckBox_Finanzen_Posten_Stornieren.Checked = True
        End If
        If RechteString(68) = "J" Then
            CheckBox_Finanzen_Zahlung_buchen.Checked = True
        End If
        If RechteString(69) = "J" Then
            CheckBox_Finanzen_APosten_Neu.Checked = True
        End If
        If RechteString(70) = "J" Then
            CheckBox_Finanzen_APosten_Ändern.Checked = True
        End If
        If RechteString(71) = "J" Then
            CheckBox_Finanzen_APosten_Löschen.Checked = True
        End If
        ' From here on the invoice flags run in order 91 to 99. Position 96 drives
        ' CheckBox_Rechte_Finanzen_Rechnun_drucken, whose name is used as it stands.
        If RechteString(91) = "J" Then
            CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.Checked = True
        End If
        If RechteString(92) = "J" Then
            CheckBox_Rechte_Finanzen_Rechnung_buchen.Checked = True
        End If
        If RechteString(93) = "J" Then
            CheckBox_Rechte_Finanzen_Rechnung_stornieren.Checked = True
        End If
        If RechteString(94) = "J" Then
            CheckBox_Rechte_Finanzen_Rechnung_bezahlt.Checked = True
        End If
        If RechteString(95) = "J" Then
            CheckBox_Rechte_Finanzen_Rechnung_anzeigen.Checked = True
        End If
        If RechteString(96) = "J" Then
            CheckBox_Rechte_Finanzen_Rechnun_drucken.Checked = True
        End If
        If RechteString(97) = "J" Then
            CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.Checked = True
        End If
        If RechteString(98) = "J" Then
            CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.Checked = True
        End If
        If RechteString(99) = "J" Then
            CheckBox_Rechte_Finanzen_Rechnung_ändern.Checked = True
        End If
        'GroupBox Artikel
        Dim eControl10 As Control
        ' The article group uses positions 100 to 105. The first three drive the article boxes and
        ' the last three the WG boxes.
        For Each eControl10 In GroupBox_Rechte_Artikel.Controls
            If TypeOf eControl10 Is CheckBox Then
                CType(eControl10, CheckBox).Checked = False
            End If
        Next

        If RechteString(100) = "J" Then
            CheckBox_Rechte_Artikel_neu.Checked = True
        End If
        If RechteString(101) = "J" Then
            CheckBox_Rechte_Artikel_ändern.Checked = True
        End If
        If RechteString(102) = "J" Then
            CheckBox_Rechte_Artikel_löschen.Checked = True
        End If
        If RechteString(103) = "J" Then
            CheckBox_Rechte_Artikel_WG_neu.Checked = True
        End If
        If RechteString(104) = "J" Then
            CheckBox_Rechte_Artikel_WG_ändern.Checked = True
        End If
        If RechteString(105) = "J" Then
            CheckBox_Rechte_Artikel_WG_löschen.Checked = True
        End If
        'Allgemein Rechte
        For Each eControl11 As Control In GroupBox_Rechte_Allgemein.Controls
            If TypeOf eControl11 Is CheckBox Then
                CType(eControl11, CheckBox).Checked = False
            End If
        Next
        ' The loop above clears the general group the same way. Its flags are scattered: 72 and
        ' 108, then 112, 111 and 110 in falling order, then 116 and 117.
        If RechteString(72) = "J" Then
            CheckBox_Allgemein_Mandant.Checked = True
        End If
        If RechteString(108) = "J" Then
            CheckBox_Benutzerverwaltung.Checked = True
        End If

        ' Positions 110 to 112 are read in reverse order. The order is harmless, because each test
        ' sets only its own checkbox and none reads another.
        If RechteString(112) = "J" Then
            CheckBox_Allgemein_PluginManager.Checked = True
        End If
        If RechteString(111) = "J" Then
            CheckBox_Wiedervorlage.Checked = True
        End If
        If RechteString(110) = "J" Then
            CheckBox_Allgemein_Scanner.Checked = True
        End If
        If RechteString(116) = "J" Then
            CheckBox_Datenbankkonfiguration.Checked = True
        End If
        ' This is the last block. When it has run, every group box has been reset and refilled,
        ' and the function ends without a Return statement.
        If RechteString(117) = "J" Then
            CheckBox_Fensteeinstellungen.Checked = True
        End If

    End Function


End Class
