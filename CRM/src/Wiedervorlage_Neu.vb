''' <summary>
''' Neue Wiedervorlage (NeueWV, dann WV_Titel, WVTyp 1 Kontakt/2 Dokument/3 Email/4 Pferd und WVTyp_ID setzen) oder
''' die Wiedervorlage ID ändern (ID, LadeWVDetails). Gespeichert wird in der Tabelle WV.
''' </summary>
Public Class Wiedervorlage_Neu

    ''' <summary>
    ''' Set by the caller for a new Wiedervorlage or overwritten by LadeWVDetails; the form copies
    ''' WV_Titel into its text box only when it loads.
    ''' </summary>
    Public WV_Titel As String
    ''' <summary>
    ''' WVTyp and WVTyp_ID are written only on insert, so an update keeps the stored values.
    ''' </summary>
    Public WVTyp As Integer
    Public WVTyp_ID As Integer
    ''' <summary>
    ''' 0 means a new record: Speichern inserts when this is 0 and otherwise updates the row with
    ''' this ID.
    ''' </summary>
    Dim ID_WV As Integer = 0

    Dim conn, cmd, reader As Object
    Dim DatenbankString As String

    ''' <summary>
    ''' Neither Load, LadeWVDetails nor Speichern calls this, so the caller must call it first;
    ''' Übersicht_Wiedervorlage calls DBconnect, ID, LadeWVDetails and ShowDialog in that order.
    ''' </summary>
    Public Sub DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        DatenbankString = dbi.Datenbankstring()
    End Sub

    ''' <summary>
    ''' Resets the form for a new record; WV_Titel, WVTyp and WVTyp_ID are left to the caller.
    ''' </summary>
    Public Sub NeueWV()
        ID_WV = 0
        DateTimePicker_Datum.Value = Date.Today
        DateTimePicker_Faellig.Value = Date.Today
        TextBox_Grund.Text = String.Empty
        TextBox_Aktion.Text = String.Empty
        CheckBox_Erledigt.Checked = False
    End Sub

    ''' <summary>
    ''' Sets only the key that decides between insert and update. LadeWVDetails takes its own
    ''' argument and does not set it, so editing needs both calls.
    ''' </summary>
    Public Sub ID(ByVal WV_ID As Integer)
        ID_WV = WV_ID
    End Sub

    Public Sub LadeWVDetails(ByVal WV_ID As Integer)
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM WV where ID_WV = @ID_WV;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID_WV", CStr(WV_ID))
            reader = cmd.ExecuteReader
            ' Without a matching row, all fields keep their values; a value CDate cannot read
            ' throws, shows the message box and leaves only the fields loaded so far.
            If reader.Read Then
                WV_Titel = reader("Titel")
                ' Val reads the stored text, so "2" gives 2 and text that is not a number gives 0.
                WVTyp = CInt(Val(reader("WVTyp")))
                WVTyp_ID = CInt(Val(reader("WVTyp_ID")))
                DateTimePicker_Datum.Value = CDate(reader("Datum"))
                DateTimePicker_Faellig.Value = CDate(reader("DatumFaellig"))
                TextBox_Grund.Text = reader("Grund")
                TextBox_Aktion.Text = reader("Aktion")
                ' Only J counts as done, and any other value unchecks the box.
                CheckBox_Erledigt.Checked = (reader("Erledigt") = "J")
            End If
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: LadeWVDetails", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub Wiedervorlage_Neu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title is copied once when the form loads, so WV_Titel must be set or loaded before
        ' ShowDialog.
        TextBox_Titel.Text = WV_Titel
    End Sub

    Private Sub Button_Speichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Speichern.Click
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.Parameters.Clear()
            ' Chooses insert or update by ID_WV; the parameters both statements share are added
            ' after the branch.
            If ID_WV = 0 Then
                cmd.CommandText = "insert into WV (Datum,DatumFaellig,DatumUNIX,Titel,Grund,Aktion,WVTyp,WVTyp_ID,Erledigt) values (@Datum,@DatumFaellig,@DatumUNIX,@Titel,@Grund,@Aktion,@WVTyp,@WVTyp_ID,@Erledigt);"
                cmd.Parameters.AddWithValue("@WVTyp", CStr(WVTyp))
                cmd.Parameters.AddWithValue("@WVTyp_ID", CStr(WVTyp_ID))
            Else
                cmd.CommandText = "update WV set Datum = @Datum, DatumFaellig = @DatumFaellig, DatumUNIX = @DatumUNIX, Titel = @Titel, Grund = @Grund, Aktion = @Aktion, Erledigt = @Erledigt where ID_WV = @ID_WV;"
                cmd.Parameters.AddWithValue("@ID_WV", CStr(ID_WV))
            End If
            ' Dates are stored as short date text in the current culture, which
            ' Übersicht_Wiedervorlage parses back with Date.TryParse.
            cmd.Parameters.AddWithValue("@Datum", DateTimePicker_Datum.Value.ToShortDateString)
            cmd.Parameters.AddWithValue("@DatumFaellig", DateTimePicker_Faellig.Value.ToShortDateString)
            ' DatumUNIX is the midnight timestamp of Datum, not of the due day, and
            ' Übersicht_Wiedervorlage sorts by it.
            cmd.Parameters.AddWithValue("@DatumUNIX", CStr(GetTimestamp(DateTimePicker_Datum.Value.Date)))
            cmd.Parameters.AddWithValue("@Titel", TextBox_Titel.Text)
            cmd.Parameters.AddWithValue("@Grund", TextBox_Grund.Text)
            cmd.Parameters.AddWithValue("@Aktion", TextBox_Aktion.Text)
            cmd.Parameters.AddWithValue("@Erledigt", If(CheckBox_Erledigt.Checked, "J", "N"))
            cmd.ExecuteNonQuery()
            ' The form closes only after a successful save; on an error it stays open with its
            ' entries.
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Wiedervorlage speichern", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
    End Sub

    Private Sub Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        ' Closes without saving; Übersicht_Wiedervorlage reloads its list after ShowDialog either
        ' way.
        Close()
    End Sub

End Class
