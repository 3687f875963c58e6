''' <summary>
''' Die Ressourcenkarte (z.B. eine Reithalle): eine Zeile der Tabelle Kontakt mit Status 3. Nach id lädt sie
''' die Ressource, ohne id legt "Speichern" eine neue an. Bezeichnung 1 und 2 stehen in Nachname und Vorname,
''' Namen ist "Bezeichnung 1, Bezeichnung 2" wie bei Kontakten; "wird im Reitbetrieb verwendet" und
''' "ist aktiv" stehen in SB10 und SB11. Erstellen, ändern und löschen erlaubt das Recht 113.
''' </summary>
Partial Public Class Ressource

    ''' <summary>Die Ressource, die die Karte zeigt</summary>
    Public Sub id(ByVal ID As String)
        ' Stores the key of the shown resource and switches the card to edit mode. Load then reads
        ' the row, Speichern updates instead of inserting, and Löschen becomes possible.
        ID_Kontakt = ID
        KontaktStatusFlag = True
    End Sub

    ''' <summary>
    ''' Zeigt die Karte der Ressource im Hauptfenster, eine schon offene Karte derselben Ressource kommt nach
    ''' vorn; ohne ID eine neue Ressource (Kontaktkarte, Kategorie Ressourcen)
    ''' </summary>
    Public Shared Sub Zeigen(ByVal ID As String)
        ' With ID Nothing the lambda never matches, so each call without an ID opens a fresh card
        ' for a new resource.
        Dim Karte As Ressource = MDI.DockPanel_Standardansicht.Documents.OfType(Of Ressource).FirstOrDefault(Function(r) ID IsNot Nothing AndAlso r.ID_Kontakt = ID)
        If Karte Is Nothing Then
            Karte = New Ressource
            ' id has to run before Show, because the Load handler uses KontaktStatusFlag to choose
            ' between loading the row and showing a blank card.
            If ID IsNot Nothing Then Karte.id(ID)
        End If
        Karte.Show(MDI.DockPanel_Standardansicht, WeifenLuo.WinFormsUI.Docking.DockState.Document)
    End Sub

    ''' <summary>
    ''' Copies the connection, command and reader objects of a new DBinterface into the shared
    ''' fields that every database method of this form uses.
    ''' </summary>
    Public Function DBconnect()
        Dim MyDB As New DBinterface
        conn = MyDB.Connection_1
        cmd = MyDB.Command_1
        reader = MyDB.DataReader_1
        conn2 = MyDB.Connection_2
        cmd2 = MyDB.Command_2
        reader2 = MyDB.DataReader_2
        DatenbankString = MyDB.Datenbankstring
    End Function

    Private Sub Ressource_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DBconnect()
        ' Die Leiste liegt im Designer im Reiter Termine und kommt wie in der Pferdeliste oben ins Fenster;
        ' die Reiter Termine, Dokumente und Notizen sind im Designer gesperrt
        Dim Leiste As New ToolStripPanel With {.Dock = DockStyle.Top}
        Leiste.Join(ToolStrip_Kontakte)
        Leiste.BackColor = My.Settings.ToolstripColor
        Me.Controls.Add(Leiste)
        TabControl2.Enabled = True
        If KontaktStatusFlag Then
            RessourceDetails()
        Else
            Me.Text = "Neue Ressource"
            ' A new resource starts as active, which matches how SB11 is read back.
            CheckBox_Aktiv.Checked = True
        End If
    End Sub

    ''' <summary>Lädt Bezeichnungen, Bemerkung und Schalter, dann die Termine und Notizen der Ressource</summary>
    Public Sub RessourceDetails()
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            ' The command object is shared, so parameters left over from an earlier call are
            ' removed first.
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT * FROM Kontakt where ID_Kontakt = @ID_Kontakt;"
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            reader = cmd.ExecuteReader()
            If reader.Read() Then
                TextNachname.Text = reader("Nachname").ToString
                TextVorname.Text = reader("Vorname").ToString
                RichTextKontaktBemerkung.Text = reader("Bemerkung").ToString
                CheckBoxReitberieb.Checked = reader("SB10").ToString = "J"
                ' SB10 counts only when it is "J", while SB11 counts as active unless it is "N". A
                ' NULL or empty SB11 reads as "" and so shows an active resource.
                CheckBox_Aktiv.Checked = reader("SB11").ToString <> "N"
                ' Kontakt_ID is kept for LoadMemo, which can also match memos by this code.
                Kontakt_ID = reader("Kontakt_ID").ToString
                Me.Text = reader("Namen").ToString
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Ressource laden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' Both loaders open the shared connection themselves, so they run only after it is closed
        ' here. Val turns an empty or non-numeric Kontakt_ID into 0.
        KontakteTermine()
        LoadMemo(ID_Kontakt, Val(Kontakt_ID), Memoauswahl)
    End Sub

    ''' <summary>Speichern: legt die Ressource an (Status 3) oder ändert sie</summary>
    Private Sub ToolStripButton_Ändern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Ändern.Click
        If MDI.RechteString(113) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' An empty Bezeichnung 1 or 2 stops the save before the database is touched.
        If TextNachname.Text = String.Empty Then
            MessageBox.Show("Bitte die Bezeichnung 1 eingeben!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If TextVorname.Text = String.Empty Then
            MessageBox.Show("Bitte die Bezeichnung 2 eingeben!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Each key is both a column of Kontakt and, with @ in front, a parameter name, so adding a
        ' column means adding one entry here. Namen joins both fields: "Halle A" and "Nord" give
        ' "Halle A, Nord". Last_Change is the current time as text in the current culture's
        ' format.
        Dim Werte As New Dictionary(Of String, String) From {
            {"Nachname", TextNachname.Text}, {"Vorname", TextVorname.Text}, {"Namen", TextNachname.Text & ", " & TextVorname.Text},
            {"Bemerkung", RichTextKontaktBemerkung.Text}, {"SB10", If(CheckBoxReitberieb.Checked, "J", "N")},
            {"SB11", If(CheckBox_Aktiv.Checked, "J", "N")}, {"EquusUser", CStr(MDI.Benutzer_ID)}, {"Last_Change", Date.Now.ToString}}
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.Parameters.Clear()
            If KontaktStatusFlag Then
                ' Builds "Nachname = @Nachname, Vorname = @Vorname, …" from the same keys.
                cmd.CommandText = "update Kontakt set " & String.Join(", ", Werte.Keys.Select(Function(s) s & " = @" & s)) & " where ID_Kontakt = @ID_Kontakt;"
                cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            Else
                ' Fixes Status to '3' and lists the keys as columns and as parameters, giving
                ' "(Status, Nachname, …) values ('3', @Nachname, …)".
                cmd.CommandText = "insert into Kontakt (Status, " & String.Join(", ", Werte.Keys) & ") values ('3', @" & String.Join(", @", Werte.Keys) & ");"
            End If
            ' The values are bound the same way for both statements.
            For Each Wert In Werte
                cmd.Parameters.AddWithValue("@" & Wert.Key, Wert.Value)
            Next
            cmd.ExecuteNonQuery()
            If Not KontaktStatusFlag Then
                cmd.Parameters.Clear()
                ' After an insert, the highest ID_Kontakt among Status 3 rows is taken as the new
                ' resource's key. id then switches the card to edit mode, so the next save updates
                ' this row.
                cmd.CommandText = "SELECT max(ID_Kontakt) FROM Kontakt where Status = '3';"
                id(CStr(cmd.ExecuteScalar()))
            End If
            Me.Text = Werte("Namen")
            MessageBox.Show("Die Ressource wurde gespeichert.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Ressource speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub ToolStripButton_Löschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Löschen.Click
        If MDI.RechteString(113) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' A card whose resource was never saved has no row to delete.
        If Not KontaktStatusFlag Then Exit Sub
        If MsgBox("Wollen Sie die Ressource wirklich löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn
        Try
            conn.Open()
            cmd.Parameters.Clear()
            ' The Status condition limits the delete to resource rows, so an ID_Kontakt belonging
            ' to another kind of contact removes nothing.
            cmd.CommandText = "delete from Kontakt where ID_Kontakt = @ID_Kontakt and Status = '3';"
            cmd.Parameters.AddWithValue("@ID_Kontakt", ID_Kontakt)
            ' The confirmation appears only when a row was actually removed.
            If cmd.ExecuteNonQuery > 0 Then
                MessageBox.Show("Datensatz wurde gelöscht!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Ressource löschen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        ' This runs after the Try block, so the card closes whether the delete removed a row,
        ' removed none or failed.
        Me.Close()
    End Sub

    Private Sub DataGridKontaktTermine_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKontaktTermine.CellDoubleClick
        Dim MyID As Integer
        Try
            ' Cell 0 is the hidden ID column filled by KontakteTermine. An empty or non-numeric
            ' value makes the conversion throw, which leaves MyID at 0 and ends the handler in the
            ' Catch.
            MyID = DataGridKontaktTermine.CurrentRow.Cells(0).Value.ToString
            If MyID = 0 Then Exit Sub
        Catch
            If MyID = 0 Then Exit Sub
        End Try

        Dim TerminDetail As New Termine
        ' Cell 3 holds the subject with the place in brackets, and it becomes the window title.
        TerminDetail.Text = DataGridKontaktTermine.CurrentRow.Cells(3).Value
        TerminDetail.Show()
        ' The details are loaded after Show, into the window that is already visible.
        TerminDetail.LadeTermindetails(MyID)
        DataGridKontaktTermine.ClearSelection()
    End Sub

    ''' <summary>Die Ressourcenkarte teilt die Aufteilung von Liste und Suche mit der Kontaktkarte</summary>
    Private Sub SplitContainer2_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        ' The distance is stored as text and saved on every move.
        My.Settings.Kontakt_Splitter = CStr(SplitContainer2.SplitterDistance)
        My.Settings.Save()
    End Sub

End Class
