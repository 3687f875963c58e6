''' <summary>
''' Archiviert eine Datei in die Dokumentenmappe id (Tabelle Dokument, eine Bilddatei je Seite): ein Bild als eine
''' Seite, eine PDF-Datei Seite für Seite als JPEG-Bilder (Ghostscript, Programm gs). Aus dem Dokumentenfenster
''' ("Erweitert") fragt das Fenster nach der Datei; Email_lesen übergibt über DMS_Verschieben einen PDF-Anhang in
''' TextBox1, sperrt das Fenster (dann fragt es nicht) und ruft Archiv_email_pdf.
''' </summary>
Public Class DMS_Erweitert

    Private ID_DMS As Integer
    Dim conn
    Dim cmd
    Dim DatenbankString As String

    Public Sub DBconnect()
        Dim DBI As New DBinterface
        conn = DBI.Connection_1
        cmd = DBI.Command_1
        DatenbankString = DBI.Datenbankstring
    End Sub

    Public Sub id(ByVal ID As Integer)
        ID_DMS = ID
    End Sub

    Private Sub DMS_Erweitert_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DBconnect()
        If Enabled AndAlso TextBox1.Text = String.Empty Then Datei_wählen()
    End Sub

    Private Sub Datei_wählen() Handles Button_Datei.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then TextBox1.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub Button_Archivieren_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Archivieren.Click
        Archiv_email_pdf()
    End Sub

    Private Sub Button_Abbrechen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Abbrechen.Click
        Close()
    End Sub

    ''' <summary>Die Bilddateien der Seiten; Ghostscript macht aus jeder PDF-Seite ein JPEG mit 150 dpi</summary>
    Private Function Seiten(ByVal Datei As String) As List(Of Byte())
        Dim Bilder As New List(Of Byte())
        If IO.Path.GetExtension(Datei).ToLower <> ".pdf" Then
            Bilder.Add(IO.File.ReadAllBytes(Datei))
            Return Bilder
        End If
        Dim Ordner As String = IO.Path.Combine(IO.Path.GetTempPath(), "DMS_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Ordner)
        Try
            Dim Aufruf As New ProcessStartInfo("gs", "-q -dNOPAUSE -dBATCH -dSAFER -sDEVICE=jpeg -dJPEGQ=90 -r150 -sOutputFile=""" &
                                               IO.Path.Combine(Ordner, "Seite_%04d.jpg") & """ """ & Datei & """")
            Aufruf.UseShellExecute = False
            Aufruf.CreateNoWindow = True
            Using Ghostscript As Process = Process.Start(Aufruf)
                Ghostscript.WaitForExit()
            End Using
            For Each Bild As String In IO.Directory.GetFiles(Ordner).OrderBy(Function(Name) Name)
                Bilder.Add(IO.File.ReadAllBytes(Bild))
            Next
        Finally
            IO.Directory.Delete(Ordner, True)
        End Try
        Return Bilder
    End Function

    Private Shared Function Ist_Bild(ByVal Daten() As Byte) As Boolean
        Try
            Image.FromStream(New IO.MemoryStream(Daten)).Dispose()
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Archiviert die Datei in TextBox1 in die Mappe und schließt das Fenster, auch nach einer Meldung, denn aus
    ''' Email_lesen ist es gesperrt: Mono schließt ein gesperrtes Fenster nicht, daher wird es vorher freigegeben.
    ''' </summary>
    Public Sub Archiv_email_pdf()
        If conn Is Nothing Then DBconnect()
        Try
            Dim Bilder As List(Of Byte()) = Seiten(TextBox1.Text)
            If Bilder.Count = 0 OrElse Not Bilder.All(AddressOf Ist_Bild) Then
                MessageBox.Show("Die Datei " & TextBox1.Text & " ist weder ein Bild noch eine lesbare PDF-Datei.", "Archivieren", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Try
            End If
            conn.ConnectionString = DatenbankString
            cmd.Connection = conn
            conn.Open()
            cmd.CommandText = "insert into Dokument (ID_DMS, Doku) values (@ID_DMS, @Doku);"
            For Each Bild As Byte() In Bilder
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ID_DMS", ID_DMS)
                cmd.Parameters.AddWithValue("@Doku", Bild)
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehler: Dokument archivieren", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            cmd.Parameters.Clear()
            conn.Close()
        End Try
        Enabled = True
        Close()
    End Sub

End Class
