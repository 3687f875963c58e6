''' <summary>
''' Zahlungseingang einer gebuchten Rechnung: Rechnung Status 3 mit Bezahldatum, Zahlbetrag und
''' Zahlungsinfo, ihre Posten Status 1 (bezahlt) mit demselben Datum.
''' </summary>
Public Class Rechnung_Zahlung

    ''' <summary>
    ''' Without an As clause both are Object, so the calls on them are late-bound. DBconnect fills
    ''' them.
    ''' </summary>
    Dim conn, cmd
    Dim DatenbankString As String
    ''' <summary>
    ''' This stays "0" until SetID is called, so SetID must run before Buchen is used.
    ''' </summary>
    Dim ID_Rechnung As String = "0"

    Function DBconnect()
        Dim DB As New DBinterface
        conn = DB.Connection_1
        cmd = DB.Command_1
        DatenbankString = DB.Datenbankstring
    End Function

    ''' <summary>
    ''' Rechnung wählen; Zahlbetrag vorbelegt mit dem Rechnungsbetrag
    ''' </summary>
    Public Sub SetID(ByVal ID_Rechnung As String)
        Me.ID_Rechnung = ID_Rechnung
        Dim rInfo As New RechnungInfo
        ' CInt throws on text that is not numeric.
        Dim Betrag As String = rInfo.Get_Rechnung_Gesamtbetrag_String(CInt(ID_Rechnung))
        Label_Rechnung.Text = "Rechnung an " & rInfo.Get_Rech_Namen(CInt(ID_Rechnung)) & vbNewLine & "Rechnungsbetrag: " & Betrag & " €"
        TextBox_Zahlbetrag.Text = Betrag
        DateTimePicker_Zahldatum.Value = Date.Today
    End Sub

    Private Sub Button_Buchen_Click(sender As Object, e As EventArgs) Handles Button_Buchen.Click
        Dim Zahlbetrag As Double
        ' TryParse uses the current culture, so under a German culture "12,50" gives 12.5.
        If Not Double.TryParse(TextBox_Zahlbetrag.Text, Zahlbetrag) Then
            MessageBox.Show("Bitte einen gültigen Zahlbetrag eingeben.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim rInfo As New RechnungInfo
        ' Only invoices with status 2 may be paid, and any other status stops here before anything
        ' is written.
        If rInfo.Get_Status_Int(CInt(ID_Rechnung)) <> 2 Then
            MessageBox.Show("Nur gebuchte, offene Rechnungen können bezahlt werden.", "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The status change runs as its own call before the update below, and an error in that
        ' update does not undo it.
        rInfo.Set_RechnungsStatus_und_PostenStatus(CInt(ID_Rechnung), 3, 1, 2, DateTimePicker_Zahldatum.Value, 1)

        DBconnect()
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "update Rechnung set ZahlBetrag = @ZahlBetrag, ZahlInfo = @ZahlInfo where ID_Rechnung = @ID_Rechnung;"
            cmd.Parameters.Clear()
            ' "#0.00" keeps two decimals, so 12.5 is sent as "12.50" text, with the culture's
            ' decimal separator.
            cmd.Parameters.AddWithValue("@ZahlBetrag", Zahlbetrag.ToString("#0.00"))
            cmd.Parameters.AddWithValue("@ZahlInfo", TextBox_ZahlInfo.Text)
            cmd.Parameters.AddWithValue("@ID_Rechnung", ID_Rechnung)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Zahlung buchen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            conn.Close()
        End Try
        ' OK is returned even when the update raised an error, because the Catch only shows a
        ' message.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
