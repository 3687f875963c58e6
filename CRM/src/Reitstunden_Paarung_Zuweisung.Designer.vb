<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reitstunden_Paarung_Zuweisung
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox_Paarungen = New System.Windows.Forms.GroupBox()
        Me.Label_Datum = New System.Windows.Forms.Label()
        Me.Label_AuwahlReitschüler = New System.Windows.Forms.Label()
        Me.ComboBox_Reitschüler = New System.Windows.Forms.ComboBox()
        Me.Label_Pferd = New System.Windows.Forms.Label()
        Me.ComboBox_Pferd = New System.Windows.Forms.ComboBox()
        Me.RadioButton_Schulpferde = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Alle = New System.Windows.Forms.RadioButton()
        Me.GroupBox_Betrag = New System.Windows.Forms.GroupBox()
        Me.Label_Betrag = New System.Windows.Forms.Label()
        Me.TextBox_Betrag = New System.Windows.Forms.TextBox()
        Me.Label_Einheiten = New System.Windows.Forms.Label()
        Me.NumericUpDown_Einheiten = New System.Windows.Forms.NumericUpDown()
        Me.Label_MWST = New System.Windows.Forms.Label()
        Me.ComboBox_MWST = New System.Windows.Forms.ComboBox()
        Me.Label_Bemerkung = New System.Windows.Forms.Label()
        Me.TextBox_Bemerkung = New System.Windows.Forms.TextBox()
        Me.GroupBox_Reitkarte = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Reitkarte = New System.Windows.Forms.CheckBox()
        Me.TextBox_Reitkarte = New System.Windows.Forms.TextBox()
        Me.Panel_Knöpfe = New System.Windows.Forms.Panel()
        Me.Button_Buchen = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.GroupBox_Paarungen.SuspendLayout()
        Me.GroupBox_Betrag.SuspendLayout()
        CType(Me.NumericUpDown_Einheiten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Reitkarte.SuspendLayout()
        Me.Panel_Knöpfe.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_Paarungen
        '
        Me.GroupBox_Paarungen.Controls.Add(Me.RadioButton_Alle)
        Me.GroupBox_Paarungen.Controls.Add(Me.RadioButton_Schulpferde)
        Me.GroupBox_Paarungen.Controls.Add(Me.ComboBox_Pferd)
        Me.GroupBox_Paarungen.Controls.Add(Me.Label_Pferd)
        Me.GroupBox_Paarungen.Controls.Add(Me.ComboBox_Reitschüler)
        Me.GroupBox_Paarungen.Controls.Add(Me.Label_AuwahlReitschüler)
        Me.GroupBox_Paarungen.Controls.Add(Me.Label_Datum)
        Me.GroupBox_Paarungen.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Paarungen.Size = New System.Drawing.Size(440, 100)
        Me.GroupBox_Paarungen.Text = "Paarung"
        Me.GroupBox_Paarungen.TabIndex = 0
        Me.GroupBox_Paarungen.Name = "GroupBox_Paarungen"
        '
        'Label_Datum
        '
        Me.Label_Datum.AutoSize = True
        Me.Label_Datum.Location = New System.Drawing.Point(12, 18)
        Me.Label_Datum.Text = ""
        Me.Label_Datum.Name = "Label_Datum"
        '
        'Label_AuwahlReitschüler
        '
        Me.Label_AuwahlReitschüler.AutoSize = True
        Me.Label_AuwahlReitschüler.Location = New System.Drawing.Point(12, 44)
        Me.Label_AuwahlReitschüler.Text = "Reitschüler:"
        Me.Label_AuwahlReitschüler.Name = "Label_AuwahlReitschüler"
        '
        'ComboBox_Reitschüler
        '
        Me.ComboBox_Reitschüler.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Reitschüler.Location = New System.Drawing.Point(100, 41)
        Me.ComboBox_Reitschüler.Size = New System.Drawing.Size(325, 21)
        Me.ComboBox_Reitschüler.TabIndex = 1
        Me.ComboBox_Reitschüler.Name = "ComboBox_Reitschüler"
        '
        'Label_Pferd
        '
        Me.Label_Pferd.AutoSize = True
        Me.Label_Pferd.Location = New System.Drawing.Point(12, 71)
        Me.Label_Pferd.Text = "Pferd:"
        Me.Label_Pferd.Name = "Label_Pferd"
        '
        'ComboBox_Pferd
        '
        Me.ComboBox_Pferd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Pferd.Location = New System.Drawing.Point(100, 68)
        Me.ComboBox_Pferd.Size = New System.Drawing.Size(170, 21)
        Me.ComboBox_Pferd.TabIndex = 2
        Me.ComboBox_Pferd.Name = "ComboBox_Pferd"
        '
        'RadioButton_Schulpferde
        '
        Me.RadioButton_Schulpferde.AutoSize = True
        Me.RadioButton_Schulpferde.Checked = True
        Me.RadioButton_Schulpferde.Location = New System.Drawing.Point(280, 69)
        Me.RadioButton_Schulpferde.Text = "Schulpferde"
        Me.RadioButton_Schulpferde.TabIndex = 3
        Me.RadioButton_Schulpferde.Name = "RadioButton_Schulpferde"
        '
        'RadioButton_Alle
        '
        Me.RadioButton_Alle.AutoSize = True
        Me.RadioButton_Alle.Location = New System.Drawing.Point(370, 69)
        Me.RadioButton_Alle.Text = "alle"
        Me.RadioButton_Alle.TabIndex = 4
        Me.RadioButton_Alle.Name = "RadioButton_Alle"
        '
        'GroupBox_Betrag
        '
        Me.GroupBox_Betrag.Controls.Add(Me.TextBox_Bemerkung)
        Me.GroupBox_Betrag.Controls.Add(Me.Label_Bemerkung)
        Me.GroupBox_Betrag.Controls.Add(Me.ComboBox_MWST)
        Me.GroupBox_Betrag.Controls.Add(Me.Label_MWST)
        Me.GroupBox_Betrag.Controls.Add(Me.NumericUpDown_Einheiten)
        Me.GroupBox_Betrag.Controls.Add(Me.Label_Einheiten)
        Me.GroupBox_Betrag.Controls.Add(Me.TextBox_Betrag)
        Me.GroupBox_Betrag.Controls.Add(Me.Label_Betrag)
        Me.GroupBox_Betrag.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Betrag.Size = New System.Drawing.Size(440, 76)
        Me.GroupBox_Betrag.Text = "Buchung"
        Me.GroupBox_Betrag.TabIndex = 1
        Me.GroupBox_Betrag.Name = "GroupBox_Betrag"
        '
        'Label_Betrag
        '
        Me.Label_Betrag.AutoSize = True
        Me.Label_Betrag.Location = New System.Drawing.Point(12, 22)
        Me.Label_Betrag.Text = "Betrag (EUR):"
        Me.Label_Betrag.Name = "Label_Betrag"
        '
        'TextBox_Betrag
        '
        Me.TextBox_Betrag.Location = New System.Drawing.Point(100, 19)
        Me.TextBox_Betrag.Size = New System.Drawing.Size(70, 20)
        Me.TextBox_Betrag.TabIndex = 0
        Me.TextBox_Betrag.Name = "TextBox_Betrag"
        '
        'Label_Einheiten
        '
        Me.Label_Einheiten.AutoSize = True
        Me.Label_Einheiten.Location = New System.Drawing.Point(180, 22)
        Me.Label_Einheiten.Text = "Einheiten:"
        Me.Label_Einheiten.Name = "Label_Einheiten"
        '
        'NumericUpDown_Einheiten
        '
        Me.NumericUpDown_Einheiten.Location = New System.Drawing.Point(240, 19)
        Me.NumericUpDown_Einheiten.Size = New System.Drawing.Size(50, 20)
        Me.NumericUpDown_Einheiten.TabIndex = 1
        Me.NumericUpDown_Einheiten.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown_Einheiten.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Einheiten.Name = "NumericUpDown_Einheiten"
        '
        'Label_MWST
        '
        Me.Label_MWST.AutoSize = True
        Me.Label_MWST.Location = New System.Drawing.Point(300, 22)
        Me.Label_MWST.Text = "MwSt %:"
        Me.Label_MWST.Name = "Label_MWST"
        '
        'ComboBox_MWST
        '
        Me.ComboBox_MWST.Location = New System.Drawing.Point(355, 19)
        Me.ComboBox_MWST.Size = New System.Drawing.Size(70, 21)
        Me.ComboBox_MWST.TabIndex = 2
        Me.ComboBox_MWST.Name = "ComboBox_MWST"
        '
        'Label_Bemerkung
        '
        Me.Label_Bemerkung.AutoSize = True
        Me.Label_Bemerkung.Location = New System.Drawing.Point(12, 49)
        Me.Label_Bemerkung.Text = "Bemerkung:"
        Me.Label_Bemerkung.Name = "Label_Bemerkung"
        '
        'TextBox_Bemerkung
        '
        Me.TextBox_Bemerkung.Location = New System.Drawing.Point(100, 46)
        Me.TextBox_Bemerkung.Size = New System.Drawing.Size(325, 20)
        Me.TextBox_Bemerkung.TabIndex = 3
        Me.TextBox_Bemerkung.Name = "TextBox_Bemerkung"
        '
        'GroupBox_Reitkarte
        '
        Me.GroupBox_Reitkarte.Controls.Add(Me.TextBox_Reitkarte)
        Me.GroupBox_Reitkarte.Controls.Add(Me.CheckBox_Reitkarte)
        Me.GroupBox_Reitkarte.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_Reitkarte.Size = New System.Drawing.Size(440, 48)
        Me.GroupBox_Reitkarte.Text = "Ausbildungskarte"
        Me.GroupBox_Reitkarte.TabIndex = 2
        Me.GroupBox_Reitkarte.Name = "GroupBox_Reitkarte"
        '
        'CheckBox_Reitkarte
        '
        Me.CheckBox_Reitkarte.AutoSize = True
        Me.CheckBox_Reitkarte.Location = New System.Drawing.Point(12, 20)
        Me.CheckBox_Reitkarte.Text = "mit Ausbildungskarte Nr."
        Me.CheckBox_Reitkarte.TabIndex = 0
        Me.CheckBox_Reitkarte.Name = "CheckBox_Reitkarte"
        '
        'TextBox_Reitkarte
        '
        Me.TextBox_Reitkarte.Enabled = False
        Me.TextBox_Reitkarte.Location = New System.Drawing.Point(180, 18)
        Me.TextBox_Reitkarte.Size = New System.Drawing.Size(80, 20)
        Me.TextBox_Reitkarte.TabIndex = 1
        Me.TextBox_Reitkarte.Name = "TextBox_Reitkarte"
        '
        'Panel_Knöpfe
        '
        Me.Panel_Knöpfe.Controls.Add(Me.Button_Abbrechen)
        Me.Panel_Knöpfe.Controls.Add(Me.Button_Buchen)
        Me.Panel_Knöpfe.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Knöpfe.Size = New System.Drawing.Size(440, 36)
        Me.Panel_Knöpfe.TabIndex = 3
        Me.Panel_Knöpfe.Name = "Panel_Knöpfe"
        '
        'Button_Buchen
        '
        Me.Button_Buchen.Location = New System.Drawing.Point(254, 5)
        Me.Button_Buchen.Size = New System.Drawing.Size(85, 26)
        Me.Button_Buchen.Text = "Zuweisen"
        Me.Button_Buchen.TabIndex = 0
        Me.Button_Buchen.Name = "Button_Buchen"
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(345, 5)
        Me.Button_Abbrechen.Size = New System.Drawing.Size(85, 26)
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.TabIndex = 1
        Me.Button_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        '
        'Reitstunden_Paarung_Zuweisung
        '
        Me.AcceptButton = Me.Button_Buchen
        Me.CancelButton = Me.Button_Abbrechen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 262)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zuweisung"
        Me.Controls.Add(Me.Panel_Knöpfe)
        Me.Controls.Add(Me.GroupBox_Reitkarte)
        Me.Controls.Add(Me.GroupBox_Betrag)
        Me.Controls.Add(Me.GroupBox_Paarungen)
        Me.Name = "Reitstunden_Paarung_Zuweisung"
        Me.Panel_Knöpfe.ResumeLayout(False)
        Me.Panel_Knöpfe.PerformLayout()
        Me.GroupBox_Reitkarte.ResumeLayout(False)
        Me.GroupBox_Reitkarte.PerformLayout()
        CType(Me.NumericUpDown_Einheiten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Betrag.ResumeLayout(False)
        Me.GroupBox_Betrag.PerformLayout()
        Me.GroupBox_Paarungen.ResumeLayout(False)
        Me.GroupBox_Paarungen.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox_Paarungen As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Datum As System.Windows.Forms.Label
    Friend WithEvents Label_AuwahlReitschüler As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Reitschüler As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Pferd As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Pferd As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton_Schulpferde As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Alle As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_Betrag As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Betrag As System.Windows.Forms.Label
    Friend WithEvents TextBox_Betrag As System.Windows.Forms.TextBox
    Friend WithEvents Label_Einheiten As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Einheiten As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_MWST As System.Windows.Forms.Label
    Friend WithEvents ComboBox_MWST As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Bemerkung As System.Windows.Forms.Label
    Friend WithEvents TextBox_Bemerkung As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Reitkarte As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Reitkarte As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_Reitkarte As System.Windows.Forms.TextBox
    Friend WithEvents Panel_Knöpfe As System.Windows.Forms.Panel
    Friend WithEvents Button_Buchen As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
