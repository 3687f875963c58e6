<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyCalender
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer16 = New System.Windows.Forms.SplitContainer()
        Me.TableLayout_Wochentage = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewMi = New System.Windows.Forms.DataGridView()
        Me.DataGridViewFr = New System.Windows.Forms.DataGridView()
        Me.DataGridViewDi = New System.Windows.Forms.DataGridView()
        Me.DataGridViewDo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewMo = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewSo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewSa = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridTermine = New System.Windows.Forms.DataGridView()
        Me.GroupBox2.SuspendLayout()
        Me.SplitContainer16.Panel2.SuspendLayout()
        Me.SplitContainer16.SuspendLayout()
        Me.TableLayout_Wochentage.SuspendLayout()
        CType(Me.DataGridViewMi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewFr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewDi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewDo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewMo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataGridViewSo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewSa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridTermine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SplitContainer16)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(559, 536)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Wochenansicht"
        '
        'SplitContainer16
        '
        Me.SplitContainer16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer16.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer16.Location = New System.Drawing.Point(3, 16)
        Me.SplitContainer16.Name = "SplitContainer16"
        Me.SplitContainer16.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer16.Panel1
        '
        Me.SplitContainer16.Panel1Collapsed = True
        Me.SplitContainer16.Panel1MinSize = 1
        '
        'SplitContainer16.Panel2
        '
        Me.SplitContainer16.Panel2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.SplitContainer16.Panel2.Controls.Add(Me.TableLayout_Wochentage)
        Me.SplitContainer16.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer16.Size = New System.Drawing.Size(553, 517)
        Me.SplitContainer16.SplitterDistance = 140
        Me.SplitContainer16.SplitterWidth = 1
        Me.SplitContainer16.TabIndex = 0
        '
        'TableLayout_Wochentage
        '
        Me.TableLayout_Wochentage.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TableLayout_Wochentage.ColumnCount = 2
        Me.TableLayout_Wochentage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayout_Wochentage.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayout_Wochentage.Controls.Add(Me.DataGridViewMi, 0, 2)
        Me.TableLayout_Wochentage.Controls.Add(Me.DataGridViewFr, 1, 1)
        Me.TableLayout_Wochentage.Controls.Add(Me.DataGridViewDi, 0, 1)
        Me.TableLayout_Wochentage.Controls.Add(Me.DataGridViewDo, 1, 0)
        Me.TableLayout_Wochentage.Controls.Add(Me.DataGridViewMo, 0, 0)
        Me.TableLayout_Wochentage.Controls.Add(Me.TableLayoutPanel2, 1, 2)
        Me.TableLayout_Wochentage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout_Wochentage.Location = New System.Drawing.Point(81, 0)
        Me.TableLayout_Wochentage.Name = "TableLayout_Wochentage"
        Me.TableLayout_Wochentage.RowCount = 3
        Me.TableLayout_Wochentage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayout_Wochentage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayout_Wochentage.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayout_Wochentage.Size = New System.Drawing.Size(472, 517)
        Me.TableLayout_Wochentage.TabIndex = 4
        '
        'DataGridViewMi
        '
        Me.DataGridViewMi.AllowUserToAddRows = False
        Me.DataGridViewMi.AllowUserToDeleteRows = False
        Me.DataGridViewMi.AllowUserToResizeColumns = False
        Me.DataGridViewMi.AllowUserToResizeRows = False
        Me.DataGridViewMi.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewMi.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewMi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewMi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewMi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewMi.Location = New System.Drawing.Point(3, 347)
        Me.DataGridViewMi.MultiSelect = False
        Me.DataGridViewMi.Name = "DataGridViewMi"
        Me.DataGridViewMi.ReadOnly = True
        Me.DataGridViewMi.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewMi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewMi.Size = New System.Drawing.Size(230, 167)
        Me.DataGridViewMi.TabIndex = 3
        '
        'DataGridViewFr
        '
        Me.DataGridViewFr.AllowUserToAddRows = False
        Me.DataGridViewFr.AllowUserToDeleteRows = False
        Me.DataGridViewFr.AllowUserToResizeColumns = False
        Me.DataGridViewFr.AllowUserToResizeRows = False
        Me.DataGridViewFr.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewFr.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewFr.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewFr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewFr.Location = New System.Drawing.Point(239, 175)
        Me.DataGridViewFr.MultiSelect = False
        Me.DataGridViewFr.Name = "DataGridViewFr"
        Me.DataGridViewFr.ReadOnly = True
        Me.DataGridViewFr.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewFr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewFr.Size = New System.Drawing.Size(230, 166)
        Me.DataGridViewFr.TabIndex = 7
        '
        'DataGridViewDi
        '
        Me.DataGridViewDi.AllowUserToAddRows = False
        Me.DataGridViewDi.AllowUserToDeleteRows = False
        Me.DataGridViewDi.AllowUserToResizeColumns = False
        Me.DataGridViewDi.AllowUserToResizeRows = False
        Me.DataGridViewDi.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewDi.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewDi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewDi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDi.Location = New System.Drawing.Point(3, 175)
        Me.DataGridViewDi.MultiSelect = False
        Me.DataGridViewDi.Name = "DataGridViewDi"
        Me.DataGridViewDi.ReadOnly = True
        Me.DataGridViewDi.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewDi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewDi.Size = New System.Drawing.Size(230, 166)
        Me.DataGridViewDi.TabIndex = 2
        '
        'DataGridViewDo
        '
        Me.DataGridViewDo.AllowUserToAddRows = False
        Me.DataGridViewDo.AllowUserToDeleteRows = False
        Me.DataGridViewDo.AllowUserToResizeColumns = False
        Me.DataGridViewDo.AllowUserToResizeRows = False
        Me.DataGridViewDo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewDo.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewDo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewDo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDo.Location = New System.Drawing.Point(239, 3)
        Me.DataGridViewDo.MultiSelect = False
        Me.DataGridViewDo.Name = "DataGridViewDo"
        Me.DataGridViewDo.ReadOnly = True
        Me.DataGridViewDo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewDo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewDo.Size = New System.Drawing.Size(230, 166)
        Me.DataGridViewDo.TabIndex = 1
        '
        'DataGridViewMo
        '
        Me.DataGridViewMo.AllowUserToAddRows = False
        Me.DataGridViewMo.AllowUserToDeleteRows = False
        Me.DataGridViewMo.AllowUserToResizeColumns = False
        Me.DataGridViewMo.AllowUserToResizeRows = False
        Me.DataGridViewMo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewMo.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewMo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewMo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewMo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewMo.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewMo.MultiSelect = False
        Me.DataGridViewMo.Name = "DataGridViewMo"
        Me.DataGridViewMo.ReadOnly = True
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewMo.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewMo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewMo.Size = New System.Drawing.Size(230, 166)
        Me.DataGridViewMo.TabIndex = 7
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.DataGridViewSo, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.DataGridViewSa, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(236, 344)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(236, 173)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'DataGridViewSo
        '
        Me.DataGridViewSo.AllowUserToAddRows = False
        Me.DataGridViewSo.AllowUserToDeleteRows = False
        Me.DataGridViewSo.AllowUserToResizeColumns = False
        Me.DataGridViewSo.AllowUserToResizeRows = False
        Me.DataGridViewSo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewSo.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewSo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewSo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewSo.Location = New System.Drawing.Point(3, 89)
        Me.DataGridViewSo.MultiSelect = False
        Me.DataGridViewSo.Name = "DataGridViewSo"
        Me.DataGridViewSo.ReadOnly = True
        Me.DataGridViewSo.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewSo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewSo.Size = New System.Drawing.Size(230, 81)
        Me.DataGridViewSo.TabIndex = 6
        '
        'DataGridViewSa
        '
        Me.DataGridViewSa.AllowUserToAddRows = False
        Me.DataGridViewSa.AllowUserToDeleteRows = False
        Me.DataGridViewSa.AllowUserToResizeColumns = False
        Me.DataGridViewSa.AllowUserToResizeRows = False
        Me.DataGridViewSa.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewSa.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridViewSa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewSa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewSa.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewSa.MultiSelect = False
        Me.DataGridViewSa.Name = "DataGridViewSa"
        Me.DataGridViewSa.ReadOnly = True
        Me.DataGridViewSa.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewSa.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewSa.Size = New System.Drawing.Size(230, 80)
        Me.DataGridViewSa.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGridTermine)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(81, 517)
        Me.Panel1.TabIndex = 1
        '
        'DataGridTermine
        '
        Me.DataGridTermine.AllowUserToAddRows = False
        Me.DataGridTermine.AllowUserToDeleteRows = False
        Me.DataGridTermine.AllowUserToResizeColumns = False
        Me.DataGridTermine.AllowUserToResizeRows = False
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridTermine.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridTermine.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridTermine.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DataGridTermine.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridTermine.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridTermine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridTermine.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridTermine.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridTermine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridTermine.GridColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.DataGridTermine.Location = New System.Drawing.Point(0, 0)
        Me.DataGridTermine.MultiSelect = False
        Me.DataGridTermine.Name = "DataGridTermine"
        Me.DataGridTermine.ReadOnly = True
        Me.DataGridTermine.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridTermine.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridTermine.RowHeadersVisible = False
        Me.DataGridTermine.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridTermine.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridTermine.RowTemplate.ReadOnly = True
        Me.DataGridTermine.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridTermine.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridTermine.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridTermine.Size = New System.Drawing.Size(81, 517)
        Me.DataGridTermine.TabIndex = 0
        '
        'MyCalender
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "MyCalender"
        Me.Size = New System.Drawing.Size(559, 536)
        Me.GroupBox2.ResumeLayout(False)
        Me.SplitContainer16.Panel2.ResumeLayout(False)
        Me.SplitContainer16.ResumeLayout(False)
        Me.TableLayout_Wochentage.ResumeLayout(False)
        CType(Me.DataGridViewMi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewFr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewMo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DataGridViewSo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewSa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridTermine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer16 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayout_Wochentage As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewMi As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewFr As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewDi As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewDo As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewMo As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewSo As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewSa As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridTermine As System.Windows.Forms.DataGridView

End Class
