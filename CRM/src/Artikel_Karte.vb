' Shows one row of the Artikel table in a Windows Forms card, where it can be viewed, created,
' copied and saved. The BindCombo functions fill the tenant, supplier, VAT-rate and product-group
' lists from lookup tables. Lade_Artikel_Details then reads the row whose key is in ID_Artikel
' into the controls. Neuer_Artikel and Kopiere_Artikel insert a row at once, fetch its key, set
' Artikel_Status and reload it; saving runs an update and clears the flag, and closing with the
' flag still set deletes the row again. Every query goes through the shared conn/cmd/reader fields
' that DBconnect fills, so DBconnect must have run before a method uses them without calling it
' itself. The Leave, radio-button and rate-change handlers keep net and gross selling price in
' step through the VAT rate.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Imports WeifenLuo.WinFormsUI.Docking

Public Class Artikel_Karte
    ''' <summary>
    ''' Key of the shown row, kept as text; "0" means no row is loaded or the last insert failed,
    ''' and every select, update and delete in this class filters on it.
    ''' </summary>
    Dim ID_Artikel As String = CStr(0) 'ID-Nr des Artikels
    ''' <summary>
    ''' True from a successful insert in Neuer_Artikel or Kopiere_Artikel until a save stores the
    ''' row; Lade_Artikel_Details enables the buttons only while it is False, and FormClosed deletes
    ''' the row while it is True.
    ''' </summary>
    Dim Artikel_Status As Boolean 'Neuer, noch nicht gespeicherter Datensatz
    Dim index As Integer 'Nummer des Datensatzes in der Tabelle
    ''' <summary>
    ''' Declared as Object, so members such as Open, Parameters and ExecuteReader are resolved late
    ''' at run time against whatever DBinterface hands out.
    ''' </summary>
    Public conn, conn2, cmd, cmd2, reader, reader2 As Object
    ''' <summary>
    ''' Assigned to conn.ConnectionString before each Open rather than once, because DBconnect can
    ''' replace conn with a new object at any time.
    ''' </summary>
    Public DatenbankString As String

    ''' <summary>
    ''' Formularinitaliserung
    ''' </summary>
    ''' 
    Private Sub main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A "N" at position 29 of the user's rights string hides and closes the card before the
        ' toolbar is built; FormClosed still runs, but Artikel_Status is False then, so nothing is
        ' deleted.
        If CRM.MDI.RechteString(29) = "N" Then
            Me.Visible = False
            Me.Close()
            Exit Sub
        End If

        'Toolstrip-Steuerleiste einbinden
        Dim ToolbarPanel As New System.Windows.Forms.ToolStripPanel()
        ' The panel is docked to the top and hosts the card's tool strip, tinted with the colour
        ' stored in the user settings.
        ToolbarPanel.Dock = DockStyle.Top
        ToolbarPanel.Join(ToolStrip_Artikelkarte)
        ToolbarPanel.BackColor = My.Settings.ToolstripColor
        Me.Controls.Add(ToolbarPanel)


        Text_Artikel_kurz.Focus()


        ' In single-tenant mode the tenant combo is locked, but it still carries the value that
        ' Lade_Artikel_Details sets and that saving and copying write back.
        If MDI.Multimandant = True Then
            ComboBox_Mandant.Enabled = True
            Label_Buchung.Visible = True
        Else
            ComboBox_Mandant.Enabled = False
            Label_Buchung.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Datenbank Verbindung initalisiseren
    ''' </summary>
    ''' 
    Public Function DBconnect()
        ' ''Datenbank Verbindung Initialisieren.
        Dim Datenbankverbindung As New DBinterface
        ' Each call creates a new DBinterface and overwrites all six objects and the connection
        ' string, so an open reader from an earlier call is no longer reachable through these
        ' fields.
        conn = Datenbankverbindung.Connection_1
        cmd = Datenbankverbindung.Command_1
        reader = Datenbankverbindung.DataReader_1
        conn2 = Datenbankverbindung.Connection_2
        cmd2 = Datenbankverbindung.Command_2
        reader2 = Datenbankverbindung.DataReader_2
        DatenbankString = Datenbankverbindung.Datenbankstring

    End Function

    ''' <summary>
    ''' Übergibt einen Wert als Text-Parameter an den aktuellen Befehl
    ''' </summary>
    Private Sub SetParameter(ByVal Name As String, ByVal Wert As Object)
        ' Every value is sent as text: a NumericUpDown value of 5 becomes "5", a decimal follows
        ' the current culture, and a Nothing SelectedValue becomes an empty string.
        cmd.Parameters.AddWithValue(Name, Convert.ToString(Wert))
    End Sub

    ''' <summary>
    ''' Ziehen der Datensatz-ID vom Formular Kundenliste
    ''' </summary>
    ''' <param name="id_Term"></param>
    ''' <remarks></remarks>
    Public Function ID(ByVal id_Term As Integer)
        ' The integer is stored as text by implicit conversion, e.g. 42 becomes "42"; nothing is
        ' loaded until Lade_Artikel_Details is called.
        ID_Artikel = id_Term
    End Function

    ''' <summary>
    ''' Funktion um die Datensatz-ID an das Formular Kundenliste zu übergeben.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Get_ID()
        ' Returns the text key, which is "0" when no row is loaded or an insert failed.
        Return ID_Artikel
    End Function

    '****************************************************************************
    '! Bindung Combo Mandant
    '! </summary>
    Public Function BindComboMandant()
        ' The only combo binder here that does not call DBconnect is BindCombo_Lieferant, which
        ' relies on the fields this call has set up.
        DBconnect()

        'Define Dataset and Table
        Dim ds As DataSet = New DataSet("BindingCombo")
        Dim mydt As DataTable = New DataTable("Bind")
        Dim mydc1 As DataColumn = New DataColumn("ID_Mandant")
        Dim mydc2 As DataColumn = New DataColumn("Firma")

        ' The typed Int32 key column lets the CInt values assigned to SelectedValue in
        ' Lade_Artikel_Details match the bound rows.
        mydc1.DataType = Type.[GetType]("System.Int32")
        mydc2.DataType = Type.[GetType]("System.String")
        'Add two columns(ID, and a text field)
        mydt.Columns.Add(mydc1)
        mydt.Columns.Add(mydc2)
        'Add table to the dataset
        ds.Tables.Add(mydt)
        'Define adapter and command


        Dim hasRows As Boolean
        Dim lngC As Integer = 0
        ' Unlike the other lists, no "Bitte wählen..." row is added, so the first tenant returned
        ' is selected by default.
        Dim sqlstring As String = "SELECT  ID_Mandant,Firma FROM Mandant"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sqlstring
            reader = cmd.ExecuteReader
            hasRows = reader.HasRows
            ' An empty table leaves the list empty but still bound; only database exceptions are
            ' caught here, and the Finally closes the connection in either case.
            If hasRows = True Then
                While reader.Read = True
                    mydt.Rows.Add(reader("ID_Mandant"), reader("Firma"))
                End While
            End If
            reader.Close()
        Catch myerror As Common.DbException
            MessageBox.Show(myerror.Message, "Fehler: Funktion BindCombo Mandant", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

        ' The table lives in memory, so it is bound after the connection is closed; if the query
        ' failed, the combo gets an empty list.
        With ComboBox_Mandant
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "Firma"
            .ValueMember = "ID_Mandant"
        End With

    End Function

    ''' <summary>
    ''' Uses conn and cmd as they stand, without calling DBconnect, so a binder that does call it
    ''' must have run first.
    ''' </summary>
    Public Function BindCombo_Lieferant()
        'Define Dataset and Table
        Dim ds As DataSet = New DataSet("BindingCombo")
        Dim mydt As DataTable = New DataTable("Bind")
        Dim mydc1 As DataColumn = New DataColumn("ID_Kontakt")
        Dim mydc2 As DataColumn = New DataColumn("Namen")

        mydc1.DataType = Type.[GetType]("System.Int32")
        mydc2.DataType = Type.[GetType]("System.String")
        'Add two columns(ID, and a text field)
        mydt.Columns.Add(mydc1)
        mydt.Columns.Add(mydc2)
        'Add table to the dataset
        ds.Tables.Add(mydt)
        'Define adapter and command


        Dim hasRows As Boolean
        Dim lngC As Integer = 0
        ' Only contacts flagged as supplier 'J' with Status '1' are offered, sorted by name.
        Dim sqlstring As String = "SELECT  ID_Kontakt,Namen FROM Kontakt where (Lieferant = 'J' and Status='1') order by Namen asc"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sqlstring
            reader = cmd.ExecuteReader
            hasRows = reader.HasRows
            ' The placeholder row goes in before the results, so it is always index 0 with key 0;
            ' the typed column converts the text "0" to Int32.
            mydt.Rows.Add("0", "Bitte wählen...")
            If hasRows = True Then
                While reader.Read = True
                    mydt.Rows.Add(reader("ID_Kontakt"), reader("Namen"))
                End While
            End If
            reader.Close()
        Catch myerror As Common.DbException
            MessageBox.Show(myerror.Message, "Fehler: Funktion BindCombo_Pferde_Kontakte()", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

        With ComboBox_Lieferant
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "Namen"
            .ValueMember = "ID_Kontakt"
            ' Blanks the shown text after binding, so no supplier name appears until one is chosen
            ' or loaded.
            .Text = String.Empty
        End With




    End Function

    ''' <summary>
    ''' The row read is chosen by the ID_Artikel field, so callers set it (through ID or an insert)
    ''' before calling.
    ''' </summary>
    Public Function Lade_Artikel_Details(ByVal DMS_ID As Integer)

        ' For a row just inserted, the flag is already True here, so Neuer_Artikel's disabled
        ' Lagerbuchung button stays disabled until the row is saved and reopened.
        If Artikel_Status = False Then
            ToolStripButton_Speichern.Enabled = True
            ToolStripButton_Lagerbuchung.Enabled = True
        End If


        DBconnect()
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try
            conn.Open()
            cmd.CommandText = "SELECT * FROM Artikel where ID_Artikel = @ID_Artikel;"
            cmd.Parameters.Clear()
            SetParameter("@ID_Artikel", ID_Artikel)
            reader = cmd.ExecuteReader()

            ' The result of Read is not checked; when no row matches (e.g. key "0"), the first
            ' column access throws, the catch shows the message, and the two description boxes
            ' stay blank.
            reader.Read()

            Text_Artikel_kurz.Text = String.Empty
            RichTextBox_Artikel_lang.Text = String.Empty

            ' The key is read back from the row, so ID_Artikel takes the type and value stored in
            ' the database.
            ID_Artikel = (reader("ID_Artikel"))
            Text_Artikel_kurz.Text = reader("Bezeichnung_kurz")
            RichTextBox_Artikel_lang.Text = reader("Bezeichnung_lang")
            TextBox_VK_brutto.Text = reader("VK_Brutto")
            ComboBox_Mwst.Text = reader("MwstSatz")
            ' CInt matches the Int32 key column of the bound product-group table; the supplier and
            ' tenant combos below work the same way.
            ComboBox_Warengruppe.SelectedValue = CInt(reader("Warengruppe"))
            ' The stock quantity is not read from the row; the box always shows this fixed text.
            TextBox_Aktuelle_Lagermenge.Text = "k.A."
            TextBox_ME_Einheit.Text = reader("ME")
            TextBox_EK_brutto.Text = reader("EK_Brutto")
            TextBox_VP_Einheit.Text = reader("VP_Einheit")
            ComboBox_Lieferant.SelectedValue = CInt(reader("Lieferant"))
            ' Assigning a value outside the control's Minimum or Maximum throws, and the general
            ' catch reports it, leaving the later fields unset.
            NumericUpDown_Min_Bestand.Value = reader("MinBestand")
            NumericUpDown_Max_Bestand.Value = reader("MaxBestand")
            NumericUpDown_Losgroesse_EK.Value = reader("Losgroesse_EK")

            ComboBox_Mandant.SelectedValue = CInt(reader("ID_Mandant"))

            Dim Bestandskontrolle As String = reader("Bestandskontrolle")
            Dim Decktaxe As String = reader("Decktaxe")
            ' Only "J" ticks the box; any other stored value leaves it unticked, and the same rule
            ' applies to Decktaxe below.
            If Bestandskontrolle = "J" Then
                CheckBox_Bestandskontrolle.Checked = True
            Else
                CheckBox_Bestandskontrolle.Checked = False
            End If

            If Decktaxe = "J" Then
                CheckBox_Decktaxe.Checked = True
            Else
                CheckBox_Decktaxe.Checked = False
            End If



            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler in Funktion LadeArtikel_Details()", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try


    End Function

    '''Combobox MWST Satz
    Public Function BindCombo_MWST()
        ' Refreshes the shared objects before the rate list is read.
        DBconnect()

        'Define Dataset and Table
        Dim ds As DataSet = New DataSet("BindingCombo")
        Dim mydt As DataTable = New DataTable("Bind")
        Dim mydc1 As DataColumn = New DataColumn("ID_MWST")
        Dim mydc2 As DataColumn = New DataColumn("MWST_Satz")

        mydc1.DataType = Type.[GetType]("System.Int32")
        mydc2.DataType = Type.[GetType]("System.String")
        'Add two columns(ID, and a text field)
        mydt.Columns.Add(mydc1)
        mydt.Columns.Add(mydc2)
        'Add table to the dataset
        ds.Tables.Add(mydt)
        'Define adapter and command


        Dim hasRows As Boolean
        Dim lngC As Integer = 0
        Dim sqlstring As String = "SELECT  ID_MWST,MWST_Satz FROM Rechnung_MWST order by ID_MWST"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sqlstring
            reader = cmd.ExecuteReader
            hasRows = reader.HasRows

            ' The placeholder at index 0 is what the save handler rejects with its SelectedIndex =
            ' 0 check.
            mydt.Rows.Add("0", "Bitte wählen...")

            If hasRows = True Then
                While reader.Read = True
                    mydt.Rows.Add(reader("ID_MWST"), reader("MWST_Satz"))
                End While
            End If
            reader.Close()
        Catch myerror As Common.DbException
            MessageBox.Show(myerror.Message, "Fehler: Funktion BindCombo_Posten_neu_MWST_Satz()", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

        ' Elsewhere the rate is used through the combo's Text, not SelectedValue:
        ' Lade_Artikel_Details sets Text, and saving and the price handlers read the text as a
        ' number.
        With ComboBox_Mwst
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "MWST_Satz"
            .ValueMember = "ID_MWST"
        End With

    End Function

    '''Combobox Warengruppe
    Public Function BindCombo_Warengruppe()
        DBconnect()

        'Define Dataset and Table
        Dim ds As DataSet = New DataSet("BindingCombo")
        Dim mydt As DataTable = New DataTable("Bind")
        Dim mydc1 As DataColumn = New DataColumn("ID")
        Dim mydc2 As DataColumn = New DataColumn("Warengruppe")

        mydc1.DataType = Type.[GetType]("System.Int32")
        mydc2.DataType = Type.[GetType]("System.String")
        'Add two columns(ID, and a text field)
        mydt.Columns.Add(mydc1)
        mydt.Columns.Add(mydc2)
        'Add table to the dataset
        ds.Tables.Add(mydt)
        'Define adapter and command


        Dim hasRows As Boolean
        Dim lngC As Integer = 0
        ' All columns are selected, but only ID and Warengruppe are copied into the list; here any
        ' exception is caught, not only database ones.
        Dim sqlstring As String = "SELECT  * FROM Artikel_Warengruppe order by ID"

        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = sqlstring
            reader = cmd.ExecuteReader
            hasRows = reader.HasRows


            mydt.Rows.Add("0", "Bitte wählen...")

            If hasRows = True Then
                While reader.Read = True
                    mydt.Rows.Add(reader("ID"), reader("Warengruppe"))
                End While
            End If
            reader.Close()
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "Fehler Artikelkarte: Funktion BindCombo_Warengruppe()", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try

        With ComboBox_Warengruppe
            .DataSource = ds.Tables("Bind")
            .DisplayMember = "Warengruppe"
            .ValueMember = "ID"
        End With

    End Function

    ''' <summary>
    ''' Creates the row straight away with fixed defaults, so the card always edits a stored row; if
    ''' it is never saved, FormClosed removes it again.
    ''' </summary>
    Public Function Neuer_Artikel()

        DBconnect()

        Dim status As Integer = 0
        Dim strBestandskontrolle As String
        ' Cleared before the insert, so a failure leaves nothing for FormClosed to delete.
        Artikel_Status = False

        ID_Artikel = CStr(0)
        ToolStripButton_Speichern.Enabled = True
        ToolStripButton_Lagerbuchung.Enabled = False


        Text_Artikel_kurz.Text = String.Empty

        If CheckBox_Bestandskontrolle.Checked = True Then
            strBestandskontrolle = "J"
        Else
            strBestandskontrolle = "N"
        End If

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try
            conn.Open()
            ' Defaults: short name 'NeuerArtikel', prices '0,00' written with a comma, unit
            ' 'Stück', tenant '1', reorder lot '1', Bestandskontrolle and Decktaxe 'N'; only the
            ' supplier, user and timestamp come from parameters.
            cmd.CommandText = "insert into Artikel (Decktaxe,ID_Mandant,ID_Kontakt,Bezeichnung_kurz,Bezeichnung_lang,VK_Brutto,MwstSatz,Warengruppe,Lagerbestand,ME,EK_Brutto,VP_Einheit,Lieferant,MinBestand,MaxBestand,Bestandskontrolle,Losgroesse_EK,EquusUser,Last_Change) values ('N','1','0','NeuerArtikel','Neuer Artikel','0,00','0','0','0','Stück','0,00','',@Lieferant," & "'0'," & "'0'," & "'N'," & "'1'," & "@EquusUser," & "@Last_Change)"
            cmd.Parameters.Clear()
            SetParameter("@Lieferant", ComboBox_Lieferant.SelectedValue)
            SetParameter("@EquusUser", MDI.Benutzer_ID)
            SetParameter("@Last_Change", DateTime.Now.ToString)
            ' ExecuteNonQuery returns the number of rows inserted; only exactly 1 leads to
            ' fetching the new key.
            status = CInt(cmd.ExecuteNonQuery)


            If (status = 1) Then
                ' ExecuteScalar returns the ID this connection has just inserted.
                cmd.CommandText = New DBinterface().LetzteID()
                ID_Artikel = CStr(cmd.ExecuteScalar)

            End If
            ' Set after the If, so the flag is True whenever the insert did not throw, even if no
            ' key was fetched.
            Artikel_Status = True
            ToolStripButton_Speichern.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message)
            ' On failure the key and flag are reset, so the reload below finds no row and closing
            ' deletes nothing.
            ID_Artikel = CStr(0)
            Artikel_Status = False
        Finally
            conn.Close()
        End Try

        ' Runs after the Finally has closed the connection, because Lade_Artikel_Details opens it
        ' again and shows the stored defaults.
        Lade_Artikel_Details(ID_Artikel)


    End Function

    ''' <summary>
    ''' Inserts a new row from the values now in the controls, so unsaved edits go into the copy and
    ''' the row they came from is left as it was last stored.
    ''' </summary>
    Public Function Kopiere_Artikel()

        DBconnect()

        Dim status As Integer = 0
        Dim strBestandskontrolle As String
        Dim Decktaxe As String
        ' Both key and flag are replaced, so from here on FormClosed and saving apply only to the
        ' copy.
        Artikel_Status = False

        ID_Artikel = CStr(0)
        ToolStripButton_Speichern.Enabled = True
        ToolStripButton_Lagerbuchung.Enabled = False

        If CheckBox_Bestandskontrolle.Checked = True Then
            strBestandskontrolle = "J"
        Else
            strBestandskontrolle = "N"
        End If

        If CheckBox_Decktaxe.Checked = True Then
            Decktaxe = "J"
        Else
            Decktaxe = "N"
        End If

        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try
            conn.Open()
            Dim strSQL As String
            ' The copy starts with stock '0' and contact '0'; every other column comes from the
            ' controls.
            strSQL = "insert into Artikel (ID_Mandant,ID_Kontakt,Bezeichnung_kurz,Bezeichnung_lang,VK_Brutto,MwstSatz,Warengruppe,Decktaxe,Lagerbestand,ME,EK_Brutto,VP_Einheit,Lieferant,MinBestand,MaxBestand,Bestandskontrolle,Losgroesse_EK,EquusUser,Last_Change) values (@ID_Mandant,'0'," & "@Bezeichnung_kurz," & "@Bezeichnung_lang," & "@VK_Brutto," & "@MwstSatz," & "@Warengruppe," & "@Decktaxe," & "'0'," & "@ME," & "@EK_Brutto," & "@VP_Einheit," & "@Lieferant," & "@MinBestand," & "@MaxBestand," & "@Bestandskontrolle," & "@Losgroesse_EK," & "@EquusUser, " & "@Last_Change)"
            cmd.CommandText = strSQL
            cmd.Parameters.Clear()
            SetParameter("@ID_Mandant", ComboBox_Mandant.SelectedValue)
            ' The short name gets a suffix, e.g. "Schraube" becomes "Schraube - Kopie".
            SetParameter("@Bezeichnung_kurz", Text_Artikel_kurz.Text.ToString & " - Kopie")
            SetParameter("@Bezeichnung_lang", RichTextBox_Artikel_lang.Text.ToString)
            ' The prices are taken as typed, unlike saving, which reformats them to two decimals
            ' first.
            SetParameter("@VK_Brutto", TextBox_VK_brutto.Text)
            SetParameter("@MwstSatz", ComboBox_Mwst.Text)
            SetParameter("@Warengruppe", ComboBox_Warengruppe.SelectedValue)
            SetParameter("@Decktaxe", Decktaxe)
            SetParameter("@ME", TextBox_ME_Einheit.Text)
            SetParameter("@EK_Brutto", TextBox_EK_brutto.Text)
            SetParameter("@VP_Einheit", TextBox_VP_Einheit.Text)
            SetParameter("@Lieferant", ComboBox_Lieferant.SelectedValue)
            SetParameter("@MinBestand", NumericUpDown_Min_Bestand.Value)
            SetParameter("@MaxBestand", NumericUpDown_Max_Bestand.Value)
            SetParameter("@Bestandskontrolle", strBestandskontrolle)
            SetParameter("@Losgroesse_EK", NumericUpDown_Losgroesse_EK.Value)
            SetParameter("@EquusUser", MDI.Benutzer_ID)
            SetParameter("@Last_Change", DateTime.Now.ToString)
            status = CInt(cmd.ExecuteNonQuery)


            If (status = 1) Then
                cmd.CommandText = New DBinterface().LetzteID()
                ' Same as in Neuer_Artikel: the key of the row this connection just inserted is
                ' read on the still-open connection.
                ID_Artikel = CStr(cmd.ExecuteScalar)

            End If
            Artikel_Status = True
            ToolStripButton_Speichern.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message)
            ID_Artikel = CStr(0)
            Artikel_Status = False
        Finally
            conn.Close()
        End Try

        ' Reloads the card with the copy's key; with Artikel_Status now True, Lagerbuchung stays
        ' disabled.
        Lade_Artikel_Details(ID_Artikel)


    End Function

    Private Sub ToolStripButton_Lagerbuchung_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Lagerbuchung.Click
        ' The booking dialog gets the current key, and ShowDialog blocks until it closes, so the
        ' list refresh that follows sees its booking.
        Dim Artikel_manuelle_Buchung As New Artikel_manuelle_Buchung
        Artikel_manuelle_Buchung.ID(ID_Artikel)
        Artikel_manuelle_Buchung.ShowDialog()


        'Datagridview besser lade Routine aufrufen
        Artikel_Liste.Lade_Artikel_Liste(Artikel_Liste.Ordner)



    End Sub

    ''' <summary>
    ''' Declared outside the Try so the final close check sees 0 when the update throws.
    ''' </summary>
    Private Sub ToolStripButton_Speichern_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Speichern.Click
        Dim Rowaffected As Integer
        ' Position 101 of the rights string gates saving; "N" stops before any checks or database
        ' work.
        If CRM.MDI.RechteString(101) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        If Text_Artikel_kurz.Text = String.Empty Then
            MsgBox("Bitte einen Betreff eingeben.")
            Exit Sub
        End If


        ' Index 0 is the "Bitte wählen..." row added by BindCombo_MWST.
        If ComboBox_Mwst.SelectedIndex = 0 Then
            MessageBox.Show("Bitte einen MwSt-Satz auswählen.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim strBestandskontrolle As String
        Dim Decktaxe As String

        If CheckBox_Bestandskontrolle.Checked = True Then
            strBestandskontrolle = "J"
        Else
            strBestandskontrolle = "N"
        End If

        If CheckBox_Decktaxe.Checked = True Then
            Decktaxe = "J"
        Else
            Decktaxe = "N"
        End If


        ' Both price fields must hold a number in the current culture's format. "#0.#0" always
        ' prints two decimals, so 12.5 becomes "12,50" under German culture.
        If Not IsNumeric(TextBox_VK_brutto.Text) Or Not IsNumeric(TextBox_EK_brutto.Text) Then
            MessageBox.Show("Bitte einen gültigen Preis eingeben.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim t_vk As String = CDbl(TextBox_VK_brutto.Text).ToString("#0.#0")
        Dim t_ek As String = CDbl(TextBox_EK_brutto.Text).ToString("#0.#0")

        ' No DBconnect here: the card relies on the objects set up when the row was loaded or
        ' inserted.
        conn.ConnectionString = DatenbankString
        cmd.Connection = conn

        Try
            conn.Open()
            'update durchführen()
            cmd.CommandText = "update Artikel set ID_Kontakt ='0'," & "Bezeichnung_kurz =@Bezeichnung_kurz," & "Bezeichnung_lang =@Bezeichnung_lang," & "VK_Brutto =@VK_Brutto," & "MwstSatz =@MwstSatz," & "Warengruppe =@Warengruppe," & _
                "Lagerbestand ='0'," & "ME =@ME," & "EK_Brutto =@EK_Brutto," & "VP_Einheit =@VP_Einheit," & "Lieferant =@Lieferant," & "MinBestand =@MinBestand," & "MaxBestand =@MaxBestand," & "Bestandskontrolle =@Bestandskontrolle," & "Losgroesse_EK =@Losgroesse_EK," & "ID_Mandant =@ID_Mandant," & "Decktaxe =@Decktaxe," & "EquusUser = @EquusUser, " & "Last_Change = @Last_Change " & "where ID_Artikel = @ID_Artikel ;"
            cmd.Parameters.Clear()
            SetParameter("@Bezeichnung_kurz", Text_Artikel_kurz.Text)
            SetParameter("@Bezeichnung_lang", RichTextBox_Artikel_lang.Text)
            SetParameter("@VK_Brutto", t_vk)
            ' The rate is stored as the combo's display text, which is also how
            ' Lade_Artikel_Details puts it back.
            SetParameter("@MwstSatz", ComboBox_Mwst.Text)
            SetParameter("@Warengruppe", ComboBox_Warengruppe.SelectedValue)
            SetParameter("@ME", TextBox_ME_Einheit.Text)
            SetParameter("@EK_Brutto", t_ek)
            SetParameter("@VP_Einheit", TextBox_VP_Einheit.Text)
            SetParameter("@Lieferant", ComboBox_Lieferant.SelectedValue)
            SetParameter("@MinBestand", NumericUpDown_Min_Bestand.Value)
            SetParameter("@MaxBestand", NumericUpDown_Max_Bestand.Value)
            SetParameter("@Bestandskontrolle", strBestandskontrolle)
            SetParameter("@Losgroesse_EK", NumericUpDown_Losgroesse_EK.Value)
            SetParameter("@ID_Mandant", ComboBox_Mandant.SelectedValue)
            SetParameter("@Decktaxe", Decktaxe)
            SetParameter("@EquusUser", MDI.Benutzer_ID)
            SetParameter("@Last_Change", DateTime.Now.ToString)
            SetParameter("@ID_Artikel", ID_Artikel)
            ' Any positive count counts as success; 0 means no row had this key, and the card
            ' stays open.
            Rowaffected = CInt(cmd.ExecuteNonQuery)
            If Rowaffected > 0 Then
                MsgBox("Artikel wurde gespeichert!")

                ' Clearing the flag here is the only thing that keeps the row: the Me.Close below
                ' raises FormClosed, which would otherwise delete it.
                Artikel_Status = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try

        conn.Close()
        ' The form closes only after the update stored the row; otherwise the edits stay open.
        If Rowaffected > 0 Then Me.Close()
    End Sub

    ''' <summary>
    ''' Position 100 of the rights string gates creating a row; Neuer_Artikel then replaces the key
    ''' of whatever row the card showed.
    ''' </summary>
    Private Sub ToolStripButton_Neu_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Neu.Click
        If CRM.MDI.RechteString(100) = "N" Then
            MessageBox.Show("Sie besitzen hierfür keine Benutzerrechte!", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Neuer_Artikel()
        Text_Artikel_kurz.Focus()
    End Sub

    Private Sub Artikel_Karte_neu_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Artikel_Status is True only while the row was inserted by Neuer_Artikel or
        ' Kopiere_Artikel and has not been saved. Closing the form in that state deletes the row,
        ' and this includes Abbrechen.
        If Artikel_Status = True Then 'und kein Speichern vorher
            'Löschen des leeren Datensatzes, wenn Formular ohne Speichern beendet wurde

            conn.ConnectionString = DatenbankString
            cmd.Connection = conn

            ' Any error during the delete is swallowed, and the form closes either way.
            Try
                conn.Open()
                cmd.CommandText = "delete from Artikel where ID_Artikel = @ID_Artikel;"
                cmd.Parameters.Clear()
                SetParameter("@ID_Artikel", ID_Artikel)
                Dim Rowaffected As Integer = cmd.ExecuteNonQuery
                If Rowaffected > 0 Then
                End If
            Catch ex As Exception
            Finally
                conn.Close()
            End Try
        End If

    End Sub

    Private Sub ToolStripButton_Abbrechen_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Abbrechen.Click
        ' Closing raises FormClosed, which deletes a row that was inserted but not saved.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Example: net "10" at rate "7" gives 10 * 107 / 100 = 10.7, shown as "10,70" under German
    ''' culture.
    ''' </summary>
    Private Sub TextBox_VK_netto_Leave(sender As Object, e As EventArgs) Handles TextBox_VK_Netto.Leave
        'Neuberechnung VK brutto
        Dim I_Math As New PostenInfo
        Dim VK_brutto As Double
        ' A rate of "Bitte wählen..." or a non-numeric price leaves the fields as they are.
        If Not IsNumeric(TextBox_VK_Netto.Text) Or Not IsNumeric(ComboBox_Mwst.Text) Then Exit Sub
        Dim VK_netto As Double = CDbl(TextBox_VK_Netto.Text)
        Dim VK_MwSt As Double = CDbl(ComboBox_Mwst.Text)

        ' The net text is always rewritten to two decimals, but gross is recalculated only in
        ' net-entry mode.
        TextBox_VK_Netto.Text = VK_netto.ToString("#0.#0")

        If RadioButtonNetto.Checked = True Then
            VK_brutto = I_Math.RoundCorrect(VK_netto * (VK_MwSt + 100) / 100, 3)
            TextBox_VK_brutto.Text = VK_brutto.ToString("#0.#0")
        End If

    End Sub

    ''' <summary>
    ''' Example: gross "119" at rate "19" gives 119 / 1.19 = 100, shown as "100,00".
    ''' </summary>
    Private Sub TextBox_VK_brutto_Leave(sender As Object, e As EventArgs) Handles TextBox_VK_brutto.Leave
        'Neuberechnung VK netto
        Dim I_Math As New PostenInfo
        ' The same rule applies here: brutto text and rate must both parse.
        If Not IsNumeric(TextBox_VK_brutto.Text) Or Not IsNumeric(ComboBox_Mwst.Text) Then Exit Sub
        Dim VK_brutto As Double = CDbl(TextBox_VK_brutto.Text)
        Dim VK_netto As Double
        Dim VK_MwSt As Double = CDbl(ComboBox_Mwst.Text)

        TextBox_VK_brutto.Text = VK_brutto.ToString("#0.#0")

        ' In net-entry mode only the gross text is reformatted; net stays as it is.
        If RadioButtonBrutto.Checked = True Then
            VK_netto = I_Math.RoundCorrect(VK_brutto / ((VK_MwSt + 100) / 100), 3)
            TextBox_VK_Netto.Text = VK_netto.ToString("#0.#0")
        End If
    End Sub

    Private Sub ToolStripButton_Kopieren_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Kopieren.Click

        Kopiere_Artikel()

    End Sub

    ''' <summary>
    ''' Fires on both check and uncheck, so the recalculation below follows whichever radio button
    ''' is checked after the change.
    ''' </summary>
    Private Sub RadioButtonNetto_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonNetto.CheckedChanged
       
        Dim I_Math As New PostenInfo
        If RadioButtonNetto.Checked = True Then
            TextBox_VK_Netto.Enabled = True
            TextBox_VK_brutto.Enabled = False

        End If
        ' A non-numeric price or the placeholder rate makes CDbl throw, and the empty catch leaves
        ' both boxes as they were.
        Try
            Dim dblBrutto As Double
            Dim dblNetto As Double
            Dim Mwst As Double
            If RadioButtonNetto.Checked = True Then
                dblNetto = CDbl(TextBox_VK_Netto.Text)
                Mwst = CDbl(ComboBox_Mwst.Text)
                dblBrutto = I_Math.RoundCorrect(dblNetto * ((Mwst + 100) / 100), 3)
                TextBox_VK_brutto.Text = dblBrutto.ToString("#0.#0")
            Else
                ' In this branch dblNetto holds the gross text and dblBrutto the net result, which
                ' is written into the net box.
                dblNetto = CDbl(TextBox_VK_brutto.Text)
                Mwst = CDbl(ComboBox_Mwst.Text)
                dblBrutto = I_Math.RoundCorrect(dblNetto / ((Mwst + 100) / 100), 3)
                TextBox_VK_Netto.Text = dblBrutto.ToString("#0.#0")
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Runs the same two-way recalculation as the net handler; only the enabling of the boxes
    ''' differs.
    ''' </summary>
    Private Sub RadioButtonBrutto_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonBrutto.CheckedChanged
       
        Dim I_Math As New PostenInfo
        If RadioButtonBrutto.Checked = True Then
            TextBox_VK_Netto.Enabled = False
            TextBox_VK_brutto.Enabled = True

        End If
        Try
            Dim dblBrutto As Double
            Dim dblNetto As Double
            Dim Mwst As Double
            If RadioButtonNetto.Checked = True Then
                dblNetto = CDbl(TextBox_VK_Netto.Text)
                Mwst = CDbl(ComboBox_Mwst.Text)
                dblBrutto = I_Math.RoundCorrect(dblNetto * ((Mwst + 100) / 100), 3)
                TextBox_VK_brutto.Text = dblBrutto.ToString("#0.#0")
            Else
                dblNetto = CDbl(TextBox_VK_brutto.Text)
                Mwst = CDbl(ComboBox_Mwst.Text)
                dblBrutto = I_Math.RoundCorrect(dblNetto / ((Mwst + 100) / 100), 3)
                TextBox_VK_Netto.Text = dblBrutto.ToString("#0.#0")
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' A rate change recalculates the field that is not being typed into; e.g. gross-entry mode
    ''' with gross 107 and rate 7 gives net 107 / 1.07 = 100, shown as "100,00".
    ''' </summary>
    Private Sub ComboBox_Mwst_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Mwst.SelectedIndexChanged

        ' Any parse failure, including the "Bitte wählen..." text, is swallowed, so both price
        ' boxes keep their values.
        Try
            Dim I_Math As New PostenInfo
            Dim dblBrutto As Double
            Dim dblNetto As Double
            Dim Mwst As Double
            If RadioButtonNetto.Checked = True Then
                dblNetto = CDbl(TextBox_VK_Netto.Text)
                Mwst = CDbl(ComboBox_Mwst.Text)
                dblBrutto = I_Math.RoundCorrect(dblNetto * ((Mwst + 100) / 100), 3)
                TextBox_VK_brutto.Text = dblBrutto.ToString("#0.#0")
            Else
                dblNetto = CDbl(TextBox_VK_brutto.Text)
                Mwst = CDbl(ComboBox_Mwst.Text)
                dblBrutto = I_Math.RoundCorrect(dblNetto / ((Mwst + 100) / 100), 3)
                TextBox_VK_Netto.Text = dblBrutto.ToString("#0.#0")
            End If
        Catch ex As Exception
        End Try


    End Sub

End Class
