''' <summary>
''' Dialog für die Serienangaben eines Termins (Rhythmus, alle n, Anzahl der Termine oder Enddatum).
''' Festlegen schreibt sie über TerminInfo.Setze_Serie in den Termin; angelegt werden die
''' Folgetermine erst beim Speichern des Termins (Erstelle_Serien der Terminfenster).
''' </summary>
Public Class Termin_Serie

    Public Sub New()
        InitializeComponent()
        ComboBox_Rythmus.Items.AddRange(New Object() {"Tage", "Wochen", "Monate", "Jahre"})
        ComboBox_Rythmus.SelectedIndex = 1
        DateTimePicker_Enddatum.Value = Date.Today.AddMonths(3)
    End Sub

    Public ReadOnly Property Rythmus As Integer
        Get
            Return ComboBox_Rythmus.SelectedIndex
        End Get
    End Property

    Public ReadOnly Property Anzahl As Integer
        Get
            Return CInt(NumericUpDown_Intervall.Value)
        End Get
    End Property

    ''' <summary>
    ''' Anzahl der Termine der Serie, oder 1000000 für "endet am Enddatum".
    ''' </summary>
    Public ReadOnly Property Anzahl_Termine As Integer
        Get
            If RadioButton_Enddatum.Checked Then Return 1000000
            Return CInt(NumericUpDown_Anzahl.Value)
        End Get
    End Property

    Public ReadOnly Property Enddatum As String
        Get
            Return DateTimePicker_Enddatum.Value.ToShortDateString
        End Get
    End Property

    Private Sub RadioButton_Anzahl_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Anzahl.CheckedChanged, RadioButton_Enddatum.CheckedChanged
        NumericUpDown_Anzahl.Enabled = RadioButton_Anzahl.Checked
        DateTimePicker_Enddatum.Enabled = RadioButton_Enddatum.Checked
    End Sub

    ''' <summary>
    ''' Für das Kästchen "Serie" eines Terminfensters: angehakt fragt nach den Serienangaben und
    ''' macht den Termin zur Wurzel einer Serie, abgehakt hebt die noch nicht angelegte Serie auf.
    ''' Eine schon angelegte Serie bleibt. Gibt den Rhythmus zurück, -1 ohne Serie.
    ''' </summary>
    Public Shared Function Festlegen(ByVal ID_Termine As Integer, ByVal Serie As Boolean, ByVal Vorgabe_Rythmus As Integer) As Integer
        Dim t As New TerminInfo
        Dim Root As Integer = t.Termin_Serie_Get_Root(ID_Termine)
        If Root <> 0 AndAlso t.Termin_Serie_erstellt(Root) Then
            MessageBox.Show("Der Termin gehört zu einer angelegten Serie.", "Serie", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return 0
        End If
        If Not Serie Then
            t.Setze_Serie(ID_Termine, 0, 0, 0, 0, String.Empty)
            Return -1
        End If
        Using Dialog As New Termin_Serie
            If Vorgabe_Rythmus >= 0 Then Dialog.ComboBox_Rythmus.SelectedIndex = Vorgabe_Rythmus
            If Dialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return -1
            t.Setze_Serie(ID_Termine, ID_Termine, Dialog.Rythmus, Dialog.Anzahl, Dialog.Anzahl_Termine, Dialog.Enddatum)
            Return Dialog.Rythmus
        End Using
    End Function

End Class
