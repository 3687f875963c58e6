Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Artikel nach Warengruppe (Ordner, 0 = alle). Als Auswahl für Posten_neu zeigt der Öffner
''' "Übernehmen"; die Auswahl steht danach in MDI.temp_Texteingabe (ID_Artikel, 0 = keine).
''' </summary>
Public Class Artikel_Liste

    ''' <summary>
    ''' Selected Warengruppe, 0 = all articles. The opener may set it before Load, and
    ''' Lade_Artikel_Liste overwrites it on every reload.
    ''' </summary>
    Public Ordner As Integer = 0
    Dim conn, cmd, reader
    Dim DatenbankString As String
    ''' <summary>
    ''' Binding the list box in Lade_Warengruppen raises SelectedIndexChanged. Until Geladen is
    ''' True, those events must not trigger a reload, or the grid would be filled several times
    ''' during Load.
    ''' </summary>
    Dim Geladen As Boolean = False

    Private Sub Artikel_Liste_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In selection mode "0" is stored first, so closing the window without choosing leaves "no
        ' article" for the opener. The viewing right 106 is checked only outside selection mode.
        If ToolStripButton_Übernehmen.Available Then
            MDI.temp_Texteingabe = "0"
        ElseIf MDI.RechteString(106) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If
        Lade_Warengruppen()
        Geladen = True
        Lade_Artikel_Liste(Ordner)
    End Sub

    Public Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        reader = DB.DataReader_1
        DatenbankString = DB.Datenbankstring
    End Function

    Private Sub Lade_Warengruppen()
        DBconnect()
        Dim dt As New DataTable("Bind")
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Warengruppe", GetType(String))
        ' The extra row with ID 0 lets the "all articles" choice use the unfiltered query in
        ' Lade_Artikel_Liste.
        dt.Rows.Add(0, "Alle Artikel")
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM Artikel_Warengruppe order by Warengruppe"
            cmd.Parameters.Clear()
            reader = cmd.ExecuteReader
            Do While reader.Read
                dt.Rows.Add(CInt(reader("ID")), reader("Warengruppe").ToString)
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Artikelliste - Warengruppen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        With ListBox_Warengruppen
            .DataSource = dt
            .DisplayMember = "Warengruppe"
            .ValueMember = "ID"
            ' Preselects the group the opener put into Ordner.
            .SelectedValue = Ordner
        End With
    End Sub

    ''' <summary>
    ''' Artikel einer Warengruppe mit verfügbarem Bestand bei Bestandskontrolle
    ''' </summary>
    Public Function Lade_Artikel_Liste(ByVal Ordner As Integer)
        ' The parameter is copied into the field so that refresh, the card's close handler and
        ' printing all use the last shown group.
        Me.Ordner = Ordner
        DBconnect()
        Dim AI As New ArtikelInfo
        With DataGridView_Artikel
            ' The grid is cleared and its six columns are renamed on every call, so repeated loads
            ' do not add up.
            .Rows.Clear()
            .ColumnCount = 6
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Bezeichnung"
            .Columns(2).Name = "ME"
            .Columns(3).Name = "MwSt"
            .Columns(4).Name = "VK brutto"
            .Columns(5).Name = "Bestand"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            If Ordner = 0 Then
                cmd.CommandText = "SELECT * FROM Artikel order by Bezeichnung_kurz;"
            Else
                cmd.CommandText = "SELECT * FROM Artikel where Warengruppe = @Warengruppe order by Bezeichnung_kurz;"
                cmd.Parameters.AddWithValue("@Warengruppe", Ordner)
            End If
            reader = cmd.ExecuteReader
            Do While reader.Read
                Dim Bestand As String = ""
                ' The stock column is filled only for articles with Bestandskontrolle "J". Each
                ' such row costs one extra ArtikelInfo query over all its bookings, and the value
                ' is rounded down.
                If reader("Bestandskontrolle").ToString = "J" Then Bestand = CStr(AI.Get_Lagerbestand_verfügbar(CInt(reader("ID_Artikel"))))
                DataGridView_Artikel.Rows.Add(reader("ID_Artikel").ToString, reader("Bezeichnung_kurz").ToString, reader("ME").ToString,
                                              reader("MwstSatz").ToString & " %", reader("VK_Brutto").ToString & " €", Bestand)
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Artikelliste laden", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
    End Function

    Private Function Gewaehlter_Artikel() As Integer
        ' 0 doubles as "nothing selected", which the double-click handler and the selection result
        ' rely on.
        If DataGridView_Artikel.CurrentRow Is Nothing Then Return 0
        Return CInt(DataGridView_Artikel.CurrentRow.Cells(0).Value)
    End Function

    ''' <summary>
    ''' Öffnet die Artikelkarte für einen Artikel, 0 = neuer Artikel
    ''' </summary>
    Private Sub Oeffne_Artikelkarte(ByVal ID_Artikel As Integer)
        Dim Karte As New Artikel_Karte
        Karte.DBconnect()
        Karte.BindComboMandant()
        Karte.BindCombo_Lieferant()
        Karte.BindCombo_MWST()
        Karte.BindCombo_Warengruppe()
        ' ID 0 opens an empty card through Neuer_Artikel. Otherwise the card gets the ID and loads
        ' that article, after its combo boxes have been bound.
        If ID_Artikel = 0 Then
            Karte.Neuer_Artikel()
        Else
            Karte.ID(ID_Artikel)
            Karte.Lade_Artikel_Details(ID_Artikel)
        End If
        ' The list reloads with whatever group is current when the card is closed, so new or
        ' changed articles show up.
        AddHandler Karte.FormClosed, Sub() Lade_Artikel_Liste(Ordner)
        Karte.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

    Private Sub ListBox_Warengruppen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox_Warengruppen.SelectedIndexChanged
        ' SelectedValue can be Nothing while the data source is being replaced, so such events are
        ' skipped.
        If Geladen AndAlso ListBox_Warengruppen.SelectedValue IsNot Nothing Then Lade_Artikel_Liste(CInt(ListBox_Warengruppen.SelectedValue))
    End Sub

    Private Sub ToolStripButton_Aktualisieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Aktualisieren.Click
        Lade_Artikel_Liste(Ordner)
    End Sub

    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        ' Right 100 is required to create articles, separately from right 106 for opening the
        ' list.
        If MDI.RechteString(100) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Oeffne_Artikelkarte(0)
    End Sub

    Private Sub ToolStripButton_Übernehmen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Übernehmen.Click
        ' The chosen ID, or "0" when no row is current, is left in MDI.temp_Texteingabe for the
        ' opener to read after Close.
        MDI.temp_Texteingabe = CStr(Gewaehlter_Artikel())
        Me.Close()
    End Sub

    Private Sub DataGridView_Artikel_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Artikel.CellDoubleClick
        ' A double-click without a current row does nothing. In selection mode it acts like
        ' "Übernehmen", otherwise it opens the article card.
        If Gewaehlter_Artikel() = 0 Then Exit Sub
        If ToolStripButton_Übernehmen.Available Then
            ToolStripButton_Übernehmen.PerformClick()
        Else
            Oeffne_Artikelkarte(Gewaehlter_Artikel())
        End If
    End Sub

    Private Sub ToolStripButton_Drucken_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Drucken.Click
        Dim dr As New Drucken_Preisliste_Kategorie
        ' The current Ordner is handed to the price-list maker through its Kontaktkategorie
        ' property.
        dr.Kontaktkategorie = Ordner
        ReportDocument_Preisliste.ReportMaker = dr
        Dim drucken As New Drucken_Vorschau
        drucken.PrintDialog_Vorschau.Document = ReportDocument_Preisliste
        drucken.PrintPreviewControl_Vorschau.Document = ReportDocument_Preisliste
        drucken.Show(MDI.DockPanel_Standardansicht, DockState.Document)
    End Sub

End Class
