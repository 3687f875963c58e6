<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reitstunden_Board_Control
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
        Me.TableLayoutPanel_Reitstunde = New System.Windows.Forms.TableLayoutPanel()
        Me.SuspendLayout()
        '
        'TableLayoutPanel_Reitstunde
        '
        Me.TableLayoutPanel_Reitstunde.AllowDrop = True
        Me.TableLayoutPanel_Reitstunde.AutoScroll = True
        Me.TableLayoutPanel_Reitstunde.AutoSize = True
        Me.TableLayoutPanel_Reitstunde.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_Reitstunde.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel_Reitstunde.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel_Reitstunde.ColumnCount = 3
        Me.TableLayoutPanel_Reitstunde.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Reitstunde.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Reitstunde.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Reitstunde.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Reitstunde.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Reitstunde.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Reitstunde.Name = "TableLayoutPanel_Reitstunde"
        Me.TableLayoutPanel_Reitstunde.RowCount = 3
        Me.TableLayoutPanel_Reitstunde.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Reitstunde.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Reitstunde.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Reitstunde.Size = New System.Drawing.Size(136, 30)
        Me.TableLayoutPanel_Reitstunde.TabIndex = 108
        '
        'Reitstunden_Board_Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.TableLayoutPanel_Reitstunde)
        Me.Name = "Reitstunden_Board_Control"
        Me.Size = New System.Drawing.Size(136, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel_Reitstunde As System.Windows.Forms.TableLayoutPanel

End Class
