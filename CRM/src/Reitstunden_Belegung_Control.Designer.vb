<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reitstunden_Belegung_Control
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
        Me.TableLayoutPanel_Reitstunde_Belegung = New System.Windows.Forms.TableLayoutPanel()
        Me.SuspendLayout()
        '
        'TableLayoutPanel_Reitstunde_Belegung
        '
        Me.TableLayoutPanel_Reitstunde_Belegung.AllowDrop = True
        Me.TableLayoutPanel_Reitstunde_Belegung.AutoScroll = True
        Me.TableLayoutPanel_Reitstunde_Belegung.AutoSize = True
        Me.TableLayoutPanel_Reitstunde_Belegung.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_Reitstunde_Belegung.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel_Reitstunde_Belegung.ColumnCount = 3
        Me.TableLayoutPanel_Reitstunde_Belegung.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Reitstunde_Belegung.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Reitstunde_Belegung.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Reitstunde_Belegung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Reitstunde_Belegung.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Reitstunde_Belegung.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Reitstunde_Belegung.Name = "TableLayoutPanel_Reitstunde_Belegung"
        Me.TableLayoutPanel_Reitstunde_Belegung.RowCount = 3
        Me.TableLayoutPanel_Reitstunde_Belegung.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Reitstunde_Belegung.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Reitstunde_Belegung.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Reitstunde_Belegung.Size = New System.Drawing.Size(136, 30)
        Me.TableLayoutPanel_Reitstunde_Belegung.TabIndex = 108
        '
        'Reitstunden_Belegung_Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.TableLayoutPanel_Reitstunde_Belegung)
        Me.Name = "Reitstunden_Belegung_Control"
        Me.Size = New System.Drawing.Size(136, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel_Reitstunde_Belegung As System.Windows.Forms.TableLayoutPanel

End Class
