''' <summary>
''' Gemeinsamer Teil der Kontaktkarte (Kontakt) und ihrer älteren Fassung (Kontakt_alt), beide mit denselben
''' Steuerelementen: Datenbankverbindung, Kontaktliste mit Suche und Kategorien und die Listen der Reiter
''' Termine, Dokumente, Posten, Reitstunden und Leihpferde (Kontakt_Basis.*.vb, Kontakt_alt.Personendetails.vb und Kontakt_alt.Memos.vb). Beide Formulare erzeugen die
''' hier deklarierten Steuerelemente in ihrem Designer.
''' </summary>
Partial Public MustInherit Class Kontakt_Basis
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Termine As System.Windows.Forms.TabPage
    Friend WithEvents DataGridKontaktTermine As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage_Dokumente As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewKontakte_DMS As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage_Posten As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView_Postenliste As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage_Reitstunden As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView_Reitstunden As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage_Leihpferde As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView_Leihpferde As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridKontaktListe As System.Windows.Forms.DataGridView
    Friend WithEvents TextSuche As System.Windows.Forms.TextBox
    Friend WithEvents ButKontaktSuche As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Kontakt_Kategorie As System.Windows.Forms.ComboBox

    Protected ID_Kontakt As String

    ''' <summary>
    ''' conn, conn2, cmd, cmd2, reader and reader2 are declared without a type, so they are Object.
    ''' Every member call on them is late-bound, which compiles only because the project sets
    ''' Option Strict Off. A misspelled member or wrong argument type therefore fails at run time, not at
    ''' build time. Any provider's connection, command or reader can be stored here.
    ''' </summary>
    Public conn

    Public conn2


    Public cmd

    Public cmd2

    ''' <summary>
    ''' A MySQL Connector/NET connection with an open data reader cannot run another command until
    ''' that reader is closed. A query that must run while reader is still being read needs the
    ''' second connection and command.
    ''' </summary>
    Public reader

    Public reader2

    ''' <summary>
    ''' This field is Public, so other code can overwrite it at any time. It is Nothing until
    ''' assigned.
    ''' </summary>
    Public DatenbankString As String

    ''' <summary>
    ''' Ob der Reiter Posten nur die offenen Posten (Status 0) zeigt: Kontakt fragt CheckBox_nur_offene_Posten,
    ''' Kontakt_alt RadioButton_Alle_Posten.
    ''' </summary>
    Protected MustOverride Function Nur_offene_Posten() As Boolean

    Private Sub Kontakt_Basis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DBconnect()
        BindComboKontaktKategorie()
    End Sub

    Public Sub DBconnect()
        Dim MyDB As New DBinterface

        conn = MyDB.Connection_1
        cmd = MyDB.Command_1
        reader = MyDB.DataReader_1

        conn2 = MyDB.Connection_2
        cmd2 = MyDB.Command_2
        reader2 = MyDB.DataReader_2

        DatenbankString = MyDB.Datenbankstring
    End Sub

    ''' <summary>
    ''' Füllt die Kontaktliste mit den Kontakten einer Kategorie (Tag des Kategorienbaums, wie in
    ''' Drucken_Kontakt_Telefonliste): 0 alle ohne Archiv, -1 Ressourcen (Status 3), -3 Einsteller, -4 Reitschüler,
    ''' -5 Besitzergemeinschaften, sonst die Kategorie (-2 Archiv). Spalte 0 ist die ID, Personen haben das grüne Bild.
    ''' </summary>
    Public Sub LadeKontaktListe(ByVal Kategorie As Integer)
        Dim sql As String
        Select Case Kategorie
            Case -3 : sql = "SELECT ID_Kontakt,Namen,Status FROM Kontakt WHERE SB3 ='J' order by Namen;"
            Case -4 : sql = "SELECT ID_Kontakt,Namen,Status FROM Kontakt WHERE SB4 ='J' order by Namen;"
            Case -5 : sql = "SELECT ID_Kontakt,Namen,Status FROM Kontakt WHERE SB5 ='J' and Status ='1' order by Namen;"
            Case -1 : sql = "SELECT ID_Kontakt,Namen,Status FROM Kontakt WHERE Status ='3' order by Namen;"
            Case 0 : sql = "SELECT ID_Kontakt,Namen,Status FROM Kontakt WHERE (Status ='1' and Kategorie <>'-2') order by Namen;"
            Case Else : sql = "SELECT ID_Kontakt,Namen,Status FROM Kontakt WHERE Kategorie = @Kategorie and Status ='1' order by Namen;"
        End Select

        DataGridKontaktListe.Rows.Clear()
        DataGridKontaktListe.ColumnCount = 2
        With DataGridKontaktListe
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .RowHeadersVisible = False
            .Columns(0).Name = "ID"
            .Columns(1).Name = "Namen"
            .Columns(0).Visible = False
            .Columns(1).Width = 245
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .Columns.Insert(2, New DataGridViewImageColumn())
            .Columns(2).Width = 30
            .Columns(2).DisplayIndex = 1
        End With

        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sql
            cmd.Parameters.Clear()
            If sql.Contains("@Kategorie") Then cmd.Parameters.AddWithValue("@Kategorie", CStr(Kategorie))
            reader = cmd.ExecuteReader
            While reader.Read
                Dim Zeile As Integer = DataGridKontaktListe.Rows.Add(reader("ID_Kontakt"), reader("Namen"))
                DataGridKontaktListe.Rows(Zeile).Cells(2).Value = If(CStr(reader("Status")) = "0", My.Resources.user_green, My.Resources.EquusUser)
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LadeKontaktListe", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        DataGridKontaktListe.ClearSelection()
    End Sub

    ''' <summary>
    ''' Bindet die Kategorienauswahl an Kontakt_Kat (Wert, ID) und hängt "Archiv" (-2) an.
    ''' </summary>
    Public Sub BindComboKontaktKategorie()
        Dim dt As New DataTable("Kontakt_Kat")
        dt.Columns.Add("ID", GetType(Integer))
        dt.Columns.Add("Wert", GetType(String))
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT ID,Wert FROM Kontakt_Kat order by Wert;"
            reader = cmd.ExecuteReader
            While reader.Read
                dt.Rows.Add(CInt(reader("ID")), CStr(reader("Wert")))
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: BindComboKontaktKategorie", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            conn.Close()
        End Try
        dt.Rows.Add(-2, "Archiv")
        ComboBox_Kontakt_Kategorie.DataSource = dt
        ComboBox_Kontakt_Kategorie.DisplayMember = "Wert"
        ComboBox_Kontakt_Kategorie.ValueMember = "ID"
        ComboBox_Kontakt_Kategorie.SelectedIndex = -1
    End Sub

End Class
