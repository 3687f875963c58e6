' Builds a user's rights string from the checkboxes on this docked form, and lets the user check
' or clear whole groups of those checkboxes at once. GetRechte resets the shared RechteString
' buffer to "N" at positions 0 to 9999, sets "J" at the fixed position of each checked box, and
' returns the result of aes.CryptString on the joined flags. The group buttons only change
' checkbox states, so they affect the rights only when GetRechte is next called. Button8 and
' Button9 keep a copy of RechteString and later put it back before calling SetRechte, so both rely
' on RechteString holding the flags another step filled in.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports WeifenLuo.WinFormsUI.Docking
Imports Equus.CDateien
Imports System.Management

Partial Public Class EquusUser
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent


    ''' <summary>
    ''' Returns the checkbox state as one value, with one J/N flag per fixed position, passed
    ''' through aes.CryptString. As a side effect it also leaves the plain flags in RechteString,
    ''' which Button8 copies later. Positions 0 to 119 each belong to exactly one checkbox below,
    ''' and no checkbox uses a higher position. The next free position for a new right is therefore
    ''' 120.
    ''' </summary>
    Function GetRechte() As String

        Dim i As Integer
        ' Holds the flags as a single string once the buffer is filled, so the encoding call
        ' receives text rather than the indexed buffer.
        Dim weiter As String

        ' Clears every position first, so a J left by an earlier call or by Button9 can't survive
        ' when its box is now unchecked. Positions with no checkbox, 120 to 9999, always come out
        ' as N.
        For i = 0 To 9999

            RechteString(i) = "N"

        Next

        ' Navigation rights use positions 0 to 16 plus scattered higher ones. If only the Kontakte
        ' and Termine boxes are checked, positions 0 and 1 become J and everything else stays N,
        ' so the flags begin "JJNNN". Code that reads these flags by position depends on these
        ' numbers, so moving a checkbox to another index changes which right an existing string
        ' grants.
        If CheckBox_Navigation_Kontakte.Checked Then RechteString(0) = "J"
        If CheckBox_Navigation_Termine.Checked Then RechteString(1) = "J"
        If CheckBox_Navigation_DMS.Checked Then RechteString(2) = "J"
        If CheckBox_Navigation_Email.Checked Then RechteString(3) = "J"
        If CheckBox_Navigation_Pferdeverwaltung.Checked Then RechteString(4) = "J"
        If CheckBox_Navigation_Pferde.Checked Then RechteString(5) = "J"
        If CheckBox_Navigation_Boxen.Checked Then RechteString(6) = "J"
        If CheckBox_Navigation_Belegung.Checked Then RechteString(7) = "J"
        If CheckBox_Navigation_Gastboxen.Checked Then RechteString(8) = "J"
        If CheckBox_Navigation_Bestandsbuch.Checked Then RechteString(9) = "J"
        ' Stallplan navigation sits at 119, the highest position used, even though it is written
        ' among the low navigation flags.
        If CheckBox_Nav_Stallplan.Checked Then RechteString(119) = "J"
        If CheckBox_Navigation_Ausbildung.Checked Then RechteString(10) = "J"
        If CheckBox_Navigation_Reitstundenliste.Checked Then RechteString(11) = "J"
        If CheckBox_Navigation_Reitkarte.Checked Then RechteString(12) = "J"
        ' Training under Ausbildung uses 109, not the next number after 12.
        If CheckBox_Navigation_AusbildungTraining.Checked Then RechteString(109) = "J"
        If CheckBox_Navigation_Finanzen.Checked Then RechteString(13) = "J"
        If CheckBox_Navigation_offene_Posten.Checked Then RechteString(14) = "J"
        If CheckBox_Navigation_Postenjournal.Checked Then RechteString(15) = "J"
        If CheckBox_Navigation_Autom_Posten.Checked Then RechteString(16) = "J"
        ' The four invoice navigation entries take 87 to 90, and article management and the cash
        ' book take 106 and 107. These positions belong to the navigation group even though they
        ' lie inside the range used by finance actions.
        If CheckBox_Navigation_neue_Rechnungen.Checked Then RechteString(87) = "J"
        If CheckBox_Navigation_ungb_Rechnungen.Checked Then RechteString(88) = "J"
        If CheckBox_Navigation_geb_Rechnungen.Checked Then RechteString(89) = "J"
        If CheckBox_Navigation_Rechnungsjournal.Checked Then RechteString(90) = "J"
        If CheckBox_Navigation_Artikelverwaltung.Checked Then RechteString(106) = "J"
        If CheckBox_Navigation_Kassenbuch.Checked Then RechteString(107) = "J"

        ' Contact actions fill 17 to 25, and the resources right sits apart at 113.
        If CheckBox_Kontakt_Neu_Kontakt.Checked Then RechteString(17) = "J"
        If CheckBox_Kontakt_Neu_Person.Checked Then RechteString(18) = "J"
        If CheckBox_Kontakt_Ändern.Checked Then RechteString(19) = "J"
        If CheckBox_Kontakt_Löschen.Checked Then RechteString(20) = "J"
        If CheckBox_Kontakt_Memo.Checked Then RechteString(21) = "J"
        If CheckBox_Kontakt_Details.Checked Then RechteString(22) = "J"
        If CheckBox_Kontakt_Kategorie_neu.Checked Then RechteString(23) = "J"
        If CheckBox_Kontakt_Kategorie_umbenennen.Checked Then RechteString(24) = "J"
        If CheckBox_Kontakt_Kategorie_löschen.Checked Then RechteString(25) = "J"
        If CheckBox_Kontakt_Ressourcen.Checked Then RechteString(113) = "J"

        ' Appointment actions use 26 to 30, while the two user-related appointment rights sit at
        ' 85 and 73.
        If CheckBox_Termine_Neu.Checked Then RechteString(26) = "J"
        If CheckBox_Termine_ändern.Checked Then RechteString(27) = "J"
        If CheckBox_Termine_löschen.Checked Then RechteString(28) = "J"
        If CheckBox_Termine_Details.Checked Then RechteString(29) = "J"
        If CheckBox_Termine_Zuweisung.Checked Then RechteString(30) = "J"
        If CheckBox_Termine_Benutzer.Checked Then RechteString(85) = "J"
        If CheckBox_Termine_Benutzer_Zuweisung.Checked Then RechteString(73) = "J"

        ' Task actions use 31 to 35, and assigning a task to users uses 74.
        If CheckBox_Aufgabe_neu.Checked Then RechteString(31) = "J"
        If CheckBox_Aufgabe_ändern.Checked Then RechteString(32) = "J"
        If CheckBox_Aufgabe_löschen.Checked Then RechteString(33) = "J"
        If CheckBox_Aufgabe_Details.Checked Then RechteString(34) = "J"
        If CheckBox_Aufgabe_Zuweisung.Checked Then RechteString(35) = "J"
        If CheckBox_Aufgabe_Benutzer_Zuweisen.Checked Then RechteString(74) = "J"

        ' Document-management rights form one unbroken block, 75 to 84.
        If CheckBox_DMS_Neu.Checked Then RechteString(75) = "J"
        If CheckBox_DMS_Ändern.Checked Then RechteString(76) = "J"
        If CheckBox_DMS_Löschen.Checked Then RechteString(77) = "J"
        If CheckBox_DMS_Doku_anzeigen.Checked Then RechteString(78) = "J"
        If CheckBox_DMS_Doku_löschen.Checked Then RechteString(79) = "J"
        If CheckBox_DMS_Doku_archivieren.Checked Then RechteString(80) = "J"
        If CheckBox_DMS_Doku_Drucken.Checked Then RechteString(81) = "J"
        If CheckBox_DMS_Kategorie_neu.Checked Then RechteString(82) = "J"
        If CheckBox_DMS_Kategorie_umbenennen.Checked Then RechteString(83) = "J"
        If CheckBox_DMS_Kategorie_löschen.Checked Then RechteString(84) = "J"

        ' Email rights take 36 to 40, between the task and horse blocks.
        If CheckBox_Email_Konto.Checked Then RechteString(36) = "J"
        If CheckBox_Email_Signatur.Checked Then RechteString(37) = "J"
        If CheckBox_Email_HTML.Checked Then RechteString(38) = "J"
        If CheckBox_Email_Datei_öffnen.Checked Then RechteString(39) = "J"
        If CheckBox_Email_Datei_versenden.Checked Then RechteString(40) = "J"

        ' Horse rights take 41 to 50 in the order the boxes are listed.
        If CheckBox_Pferd_Neu.Checked Then RechteString(41) = "J"
        If CheckBox_Pferd_Ändern.Checked Then RechteString(42) = "J"
        If CheckBox_Pferd_Löschen.Checked Then RechteString(43) = "J"
        If CheckBox_Pferd_Notiz.Checked Then RechteString(44) = "J"
        If CheckBox_Pferd_Drucken.Checked Then RechteString(45) = "J"
        If CheckBox_Pferd_Frei_01.Checked Then RechteString(46) = "J"
        If CheckBox_Pferd_Details.Checked Then RechteString(47) = "J"
        If CheckBox_Pferd_Kategorie_Neu.Checked Then RechteString(48) = "J"
        If CheckBox_Pferd_Kategorie_Umbenennen.Checked Then RechteString(49) = "J"
        If CheckBox_Pferd_Kategorie_Löschen.Checked Then RechteString(50) = "J"

        ' Box rights use 51 to 57, and the occupancy overview and stable-plan editing add 114 and
        ' 118.
        If CheckBox_Boxen_Neu.Checked Then RechteString(51) = "J"
        If CheckBox_Boxen_Ändern.Checked Then RechteString(52) = "J"
        If CheckBox_Boxen_Löschen.Checked Then RechteString(53) = "J"
        If CheckBox_Boxen_Belegen.Checked Then RechteString(54) = "J"
        If CheckBox_Boxen_Kategorie_Neu.Checked Then RechteString(55) = "J"
        If CheckBox_Boxen_Kategorie_Umbenennen.Checked Then RechteString(56) = "J"
        If CheckBox_Boxen_Kategorie_Löschen.Checked Then RechteString(57) = "J"
        If CheckBox_Belegungsübersicht.Checked Then RechteString(114) = "J"
        If CheckBox_Stallplan_editieren.Checked Then RechteString(118) = "J"

        ' Medication rights take 58 to 61.
        If CheckBox_Medikation_Neu.Checked Then RechteString(58) = "J"
        If CheckBox_Medikation_Ändern.Checked Then RechteString(59) = "J"
        If CheckBox_Medikation_Löschen.Checked Then RechteString(60) = "J"
        If CheckBox_Medikation_Drucken.Checked Then RechteString(61) = "J"

        ' Riding-card and lesson printing rights take 62 to 65.
        If CheckBox_Reitkarte_Neu.Checked Then RechteString(62) = "J"
        If CheckBox_Reitkarte_Ändern.Checked Then RechteString(63) = "J"
        If CheckBox_Reitkarte_Löschen.Checked Then RechteString(64) = "J"
        If CheckBox_Reitstunden_Drucken.Checked Then RechteString(65) = "J"

        ' Riding prices use 86 and templates use 115, so these two riding rights are far apart.
        If CheckBox_Reiten_Preise.Checked Then RechteString(86) = "J"
        If CheckBox_Reiten_Vorlagen.Checked Then RechteString(115) = "J"

        ' Open items and automatic items use 66 to 71.
        If CheckBox_Finanzen_Posten_Neu.Checked Then RechteString(66) = "J"
        If CheckBox_Finanzen_Posten_Stornieren.Checked Then RechteString(67) = "J"
        If CheckBox_Finanzen_Zahlung_buchen.Checked Then RechteString(68) = "J"
        If CheckBox_Finanzen_APosten_Neu.Checked Then RechteString(69) = "J"
        If CheckBox_Finanzen_APosten_Ändern.Checked Then RechteString(70) = "J"
        If CheckBox_Finanzen_APosten_Löschen.Checked Then RechteString(71) = "J"

        ' Invoice actions fill 91 to 99. Note that the drucken checkbox name lacks a letter, and
        ' it must be kept exactly as spelled to match the designer field.
        If CheckBox_Rechte_Finanzen_Rechnung_gespeichert_löschen.Checked Then RechteString(91) = "J"
        If CheckBox_Rechte_Finanzen_Rechnung_buchen.Checked Then RechteString(92) = "J"
        If CheckBox_Rechte_Finanzen_Rechnung_stornieren.Checked Then RechteString(93) = "J"
        If CheckBox_Rechte_Finanzen_Rechnung_bezahlt.Checked Then RechteString(94) = "J"
        If CheckBox_Rechte_Finanzen_Rechnung_anzeigen.Checked Then RechteString(95) = "J"
        If CheckBox_Rechte_Finanzen_Rechnun_drucken.Checked Then RechteString(96) = "J"
        If CheckBox_Rechte_Finanzen_Rechnung_Liste_offene.Checked Then RechteString(97) = "J"
        If CheckBox_Rechte_Finanzen_Rechnung_Drucken_Rechnungsjournal.Checked Then RechteString(98) = "J"
        If CheckBox_Rechte_Finanzen_Rechnung_ändern.Checked Then RechteString(99) = "J"

        ' Article rights use 100 to 102, and article group rights use 103 to 105.
        If CheckBox_Rechte_Artikel_neu.Checked Then RechteString(100) = "J"
        If CheckBox_Rechte_Artikel_ändern.Checked Then RechteString(101) = "J"
        If CheckBox_Rechte_Artikel_löschen.Checked Then RechteString(102) = "J"

        If CheckBox_Rechte_Artikel_WG_neu.Checked Then RechteString(103) = "J"
        If CheckBox_Rechte_Artikel_WG_ändern.Checked Then RechteString(104) = "J"
        If CheckBox_Rechte_Artikel_WG_löschen.Checked Then RechteString(105) = "J"

        ' The general rights are listed out of numeric order: 72, 108, 112, 111, 110, 116, 117.
        If CheckBox_Allgemein_Mandant.Checked Then RechteString(72) = "J"
        If CheckBox_Benutzerverwaltung.Checked Then RechteString(108) = "J"
        If CheckBox_Allgemein_PluginManager.Checked Then RechteString(112) = "J"
        If CheckBox_Wiedervorlage.Checked Then RechteString(111) = "J"
        If CheckBox_Allgemein_Scanner.Checked Then RechteString(110) = "J"
        If CheckBox_Datenbankkonfiguration.Checked Then RechteString(116) = "J"
        If CheckBox_Fensteeinstellungen.Checked Then RechteString(117) = "J"

        ' Turns the filled buffer into a string with one character per position, in index order.
        weiter = RechteString


        ' Passes the flags to aes.CryptString with Nothing as the second argument and returns what
        ' that call returns, not the readable J/N text.
        GetRechte = aes.CryptString(weiter, Nothing)


    End Function


    ''' <summary>
    ''' Checks every CheckBox that is a direct child of the navigation group box. Controls inside
    ''' nested panels would not be reached. Each box that changes raises its CheckedChanged event.
    ''' </summary>
    Private Sub Button_Menu_alle_setzen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Navigation_alle_setzen.Click
        Dim c As Control
        For Each c In GroupBox_Navigation_Rechte.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Clears the same direct-child checkboxes of the navigation group. RechteString is updated
    ''' only when GetRechte runs again.
    ''' </summary>
    Private Sub Button_Menu_alle_löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Navigation_alle_löschen.Click
        Dim c As Control
        For Each c In GroupBox_Navigation_Rechte.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Checks all checkboxes placed directly in the contact rights group.
    ''' </summary>
    Private Sub Button_Rechte_Kontakt_setzen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Kontakt_setzen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Kontakt.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks all checkboxes placed directly in the contact rights group.
    ''' </summary>
    Private Sub Button_Rechte_Kontakt_löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Kontakt_löschen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Kontakt.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Acts on one group box, so every appointment or task checkbox placed directly in it is
    ''' checked together.
    ''' </summary>
    Private Sub Button_Rechte_Kalender_setzen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Kalender_setzen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Kalender_Aufgaben.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks the same calendar group box's direct checkbox children.
    ''' </summary>
    Private Sub Button_Rechte_Kalender_löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Kalender_löschen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Kalender_Aufgaben.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Checks all direct checkbox children of the email rights group.
    ''' </summary>
    Private Sub Button_Rechte_Email_setzen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Email_setzen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Email.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks all direct checkbox children of the email rights group.
    ''' </summary>
    Private Sub Button_Rechte_Email_löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Email_löschen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Email.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' One click covers three separate group boxes (horses, boxes and the stock book), walked one
    ''' after another with the same loop variable.
    ''' </summary>
    Private Sub Button_Rechte_Pferd_Reiten_setzen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Pferd_Reiten_setzen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Pferde.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
        For Each c In GroupBox_Rechte_Boxen.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
        For Each c In GroupBox_Rechte_Bestandsbuch.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next

    End Sub

    ''' <summary>
    ''' Clears the same three group boxes that the matching set button checks, so the two buttons
    ''' stay symmetric.
    ''' </summary>
    Private Sub Button_Rechte_Pferd_Reiten_löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Pferd_Reiten_löschen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Pferde.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
        For Each c In GroupBox_Rechte_Boxen.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
        For Each c In GroupBox_Rechte_Bestandsbuch.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next

    End Sub

    ''' <summary>
    ''' Touches only the riding group box, unlike the horse button above, which spans three boxes.
    ''' </summary>
    Private Sub Button_Rechte_Reiten_setzen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Reiten_setzen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Reiten.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next

    End Sub

    ''' <summary>
    ''' Clears only the riding group's direct checkbox children.
    ''' </summary>
    Private Sub Button_Rechte_Reiten_löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Reiten_löschen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Reiten.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Checks every checkbox placed directly in the finance rights group.
    ''' </summary>
    Private Sub Button_Rechte_Finanzen_setzen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Finanzen_setzen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Finanzen.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every checkbox placed directly in the finance rights group.
    ''' </summary>
    Private Sub Button_Rechte_Finanzen_löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Finanzen_löschen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Finanzen.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Checks all direct checkbox children of the document-management group.
    ''' </summary>
    Private Sub Button_Rechte_DMS_setzen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_DMS_setzen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_DMS.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks all direct checkbox children of the document-management group.
    ''' </summary>
    Private Sub Button_Rechte_DMS_löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_DMS_löschen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_DMS.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
    End Sub

    Private Sub EquusUser_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Checks every checkbox placed directly in the article rights group.
    ''' </summary>
    Private Sub Button_Rechte_Artikel_setzen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Artikel_setzen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Artikel.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every checkbox placed directly in the article rights group.
    ''' </summary>
    Private Sub Button_Rechte_Artikel_löschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Rechte_Artikel_löschen.Click
        Dim c As Control
        For Each c In GroupBox_Rechte_Artikel.Controls
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Stores the current RechteString in Copy_RechteString. Its contents reflect the checkboxes
    ''' only as of the last time GetRechte or another step filled it.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button8.Click
        Copy_RechteString = RechteString
    End Sub

    ''' <summary>
    ''' Puts the stored copy back into RechteString before calling SetRechte, so SetRechte sees the
    ''' copied flags. Clicking this before Button8 has ever run assigns whatever Copy_RechteString
    ''' holds at that point.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button9.Click
        RechteString = Copy_RechteString
        SetRechte()
    End Sub

End Class
