''' <summary>
''' Anmeldung beim Start und nach dem Abmelden (MDI.LoginStart). Benutzername ist das Kurzzeichen
''' aus der Benutzerverwaltung, das Passwort wird so verglichen, wie die Benutzerverwaltung es in
''' EquusUser speichert. Setzt, was MDI.Anmelden liest: Loginflag, Benutzer_ID, Benutzer,
''' Benutzername und RechteString.
''' </summary>
Public Class LoginForm

    Dim conn, cmd, reader As Object
    Dim DatenbankString As String

    Private Function DBconnect()
        Dim dbi As New DBinterface
        conn = dbi.Connection_1
        cmd = dbi.Command_1
        reader = dbi.DataReader_1
        DatenbankString = dbi.Datenbankstring()
    End Function

    Private Sub LoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DBconnect()
        ' Ein Loginflag der vorigen Sitzung darf einen abgebrochenen Dialog nicht anmelden.
        MDI.Loginflag = False
        Label_Meldung.Text = String.Empty
        TextBox_Benutzername.Select()
    End Sub

    Private Sub Button_Anmelden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Anmelden.Click
        If TextBox_Benutzername.Text = String.Empty Then
            Label_Meldung.Text = "Bitte einen Benutzernamen eingeben."
            Exit Sub
        End If
        If BenutzerPrüfen(TextBox_Benutzername.Text, TextBox_Passwort.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            TextBox_Passwort.Text = String.Empty
            TextBox_Passwort.Select()
        End If
    End Sub

    ''' <summary>
    ''' Ohne Anmeldung geschlossen: LoginStart ruft dann Abmelden, das wegen LoginClose keinen
    ''' neuen Anmeldedialog öffnet. Das Hauptfenster bleibt abgemeldet ("Benutzer anmelden").
    ''' </summary>
    Private Sub LoginForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not MDI.Loginflag Then
            MDI.LoginClose = True
        End If
    End Sub

    ''' <summary>
    ''' Sucht den Benutzer mit Kurzzeichen und Passwort. Außer dem Administrator (ID 1) muss der Tag
    ''' im Gültigkeitszeitraum liegen, wie bei der automatischen Anmeldung. Der angemeldete Benutzer
    ''' bekommt LogInFlag 'J', so meldet ihn der nächste Start automatisch an, bis er sich abmeldet.
    ''' </summary>
    Public Function BenutzerPrüfen(ByVal Kurzzeichen As String, ByVal Passwort As String) As Boolean
        Dim AES As New AEScrypt
        Dim Gefunden As Boolean = False
        Dim ID_User As Integer
        Dim sVorname, sNachname, sRechte As String
        Dim DatumAnfang, DatumEnde As Long
        Try
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "SELECT * FROM EquusUser where Kurzzeichen = @Kurzzeichen;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Kurzzeichen", Kurzzeichen)
            reader = cmd.ExecuteReader()
            While reader.Read()
                If reader("Passwort").ToString = Passwort Then
                    Gefunden = True
                    ID_User = reader("ID_User")
                    sVorname = reader("Vorname").ToString
                    sNachname = reader("Nachname").ToString
                    sRechte = reader("Rechte").ToString
                    DatumAnfang = Val(reader("DatumAnfangUNIX").ToString)
                    DatumEnde = Val(reader("DatumEndeUNIX").ToString)
                    Exit While
                End If
            End While
            reader.Close()
            cmd.Parameters.Clear()
            If Not Gefunden Then
                Label_Meldung.Text = "Benutzername oder Passwort ist falsch."
                Return False
            End If
            If ID_User > 1 Then
                Dim Heute As Long = Funktionen.GetTimestamp(Date.Today)
                If DatumAnfang > Heute OrElse DatumEnde < Heute Then
                    Label_Meldung.Text = "Das Benutzerkonto ist zur Zeit nicht gültig."
                    Return False
                End If
            End If
            cmd.CommandText = "update EquusUser set LogInFlag = 'J' where ID_User = @ID_User;"
            cmd.Parameters.AddWithValue("@ID_User", ID_User)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
        Catch ex As Exception
            Label_Meldung.Text = ex.Message
            Return False
        Finally
            conn.Close()
        End Try

        ' Der Administrator hat alle Rechte, alle anderen die verschlüsselten aus der Benutzerverwaltung
        If ID_User = 1 Then
            For i As Integer = 0 To 9999
                MDI.RechteString(i) = "J"c
            Next
        Else
            MDI.RechteString = AES.DecryptString(sRechte, Nothing)
        End If
        MDI.Benutzer_ID = ID_User
        MDI.Benutzer = Kurzzeichen
        MDI.Benutzername = sVorname & " " & sNachname
        MDI.ToolStripStatusLabel6.Text = "Angemeldet als " & sVorname & " " & sNachname
        MDI.Loginflag = True
        Return True
    End Function

End Class
