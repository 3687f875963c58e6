<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManagePluginForm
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
        Me.DataGridView_Plugins = New System.Windows.Forms.DataGridView()
        Me.Column_Key = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Menü = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Ordner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Installieren = New System.Windows.Forms.Button()
        Me.Button_Entfernen = New System.Windows.Forms.Button()
        Me.Button_Schliessen = New System.Windows.Forms.Button()
        CType(Me.DataGridView_Plugins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView_Plugins
        '
        Me.DataGridView_Plugins.AllowUserToAddRows = False
        Me.DataGridView_Plugins.AllowUserToDeleteRows = False
        Me.DataGridView_Plugins.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_Plugins.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridView_Plugins.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column_Key, Me.Column_Name, Me.Column_Menü, Me.Column_Ordner})
        Me.DataGridView_Plugins.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView_Plugins.MultiSelect = False
        Me.DataGridView_Plugins.Name = "DataGridView_Plugins"
        Me.DataGridView_Plugins.ReadOnly = True
        Me.DataGridView_Plugins.RowHeadersVisible = False
        Me.DataGridView_Plugins.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Plugins.Size = New System.Drawing.Size(560, 260)
        Me.DataGridView_Plugins.TabIndex = 0
        '
        'Column_Key
        '
        Me.Column_Key.HeaderText = "Key"
        Me.Column_Key.Name = "Column_Key"
        Me.Column_Key.ReadOnly = True
        Me.Column_Key.Visible = False
        '
        'Column_Name
        '
        Me.Column_Name.HeaderText = "Plugin"
        Me.Column_Name.Name = "Column_Name"
        Me.Column_Name.ReadOnly = True
        Me.Column_Name.Width = 150
        '
        'Column_Menü
        '
        Me.Column_Menü.HeaderText = "Menüeintrag"
        Me.Column_Menü.Name = "Column_Menü"
        Me.Column_Menü.ReadOnly = True
        Me.Column_Menü.Width = 150
        '
        'Column_Ordner
        '
        Me.Column_Ordner.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column_Ordner.HeaderText = "Ordner"
        Me.Column_Ordner.Name = "Column_Ordner"
        Me.Column_Ordner.ReadOnly = True
        '
        'Button_Installieren
        '
        Me.Button_Installieren.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Installieren.Location = New System.Drawing.Point(12, 282)
        Me.Button_Installieren.Name = "Button_Installieren"
        Me.Button_Installieren.Size = New System.Drawing.Size(100, 23)
        Me.Button_Installieren.TabIndex = 1
        Me.Button_Installieren.Text = "Installieren..."
        Me.Button_Installieren.UseVisualStyleBackColor = True
        '
        'Button_Entfernen
        '
        Me.Button_Entfernen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Entfernen.Location = New System.Drawing.Point(118, 282)
        Me.Button_Entfernen.Name = "Button_Entfernen"
        Me.Button_Entfernen.Size = New System.Drawing.Size(100, 23)
        Me.Button_Entfernen.TabIndex = 2
        Me.Button_Entfernen.Text = "Entfernen"
        Me.Button_Entfernen.UseVisualStyleBackColor = True
        '
        'Button_Schliessen
        '
        Me.Button_Schliessen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Schliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Schliessen.Location = New System.Drawing.Point(472, 282)
        Me.Button_Schliessen.Name = "Button_Schliessen"
        Me.Button_Schliessen.Size = New System.Drawing.Size(100, 23)
        Me.Button_Schliessen.TabIndex = 3
        Me.Button_Schliessen.Text = "Schließen"
        Me.Button_Schliessen.UseVisualStyleBackColor = True
        '
        'ManagePluginForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Schliessen
        Me.ClientSize = New System.Drawing.Size(584, 317)
        Me.Controls.Add(Me.Button_Schliessen)
        Me.Controls.Add(Me.Button_Entfernen)
        Me.Controls.Add(Me.Button_Installieren)
        Me.Controls.Add(Me.DataGridView_Plugins)
        Me.MinimizeBox = False
        Me.Name = "ManagePluginForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PlugIn Manager"
        CType(Me.DataGridView_Plugins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView_Plugins As System.Windows.Forms.DataGridView
    Friend WithEvents Column_Key As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_Menü As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column_Ordner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_Installieren As System.Windows.Forms.Button
    Friend WithEvents Button_Entfernen As System.Windows.Forms.Button
    Friend WithEvents Button_Schliessen As System.Windows.Forms.Button
End Class
