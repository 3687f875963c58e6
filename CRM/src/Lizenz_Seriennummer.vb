''' <summary>
''' Öffnet Lizenz.Lizenzprüfung, wenn die Lizenzdatei fehlt oder nicht gültig ist. "Lizenzieren"
''' lässt die Prüfung wiederholen; die Lizenz selbst kommt nur aus einer gültigen Lizenzdatei.
''' Wer aufgibt ("Beenden" oder Fenster schließen), setzt MDI.Programmschliessen: damit endet die
''' Schleife in MDI.CheckLicence, und das Hauptfenster zeigt nur "Neu Lizenzieren...".
''' </summary>
Public Class Lizenz_Seriennummer

    Private Sub Lizenz_Seriennummer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label_Meldung.Text = String.Empty
        TextBox_Seriennummer.Select()
    End Sub

    Private Sub Button_Lizenzieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Lizenzieren.Click
        If Trim(TextBox_Seriennummer.Text) = String.Empty Then
            Label_Meldung.Text = "Bitte eine Seriennummer eingeben."
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Lizenz_Seriennummer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            MDI.Programmschliessen = True
        End If
    End Sub

End Class
