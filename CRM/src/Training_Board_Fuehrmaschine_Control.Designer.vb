<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Training_Board_Fuehrmaschine_Control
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
        Me.TableLayoutPanel_Fuehrmaschine = New System.Windows.Forms.TableLayoutPanel()
        Me.SuspendLayout()
        '
        'TableLayoutPanel_Fuehrmaschine
        '
        Me.TableLayoutPanel_Fuehrmaschine.AllowDrop = True
        Me.TableLayoutPanel_Fuehrmaschine.AutoScroll = True
        Me.TableLayoutPanel_Fuehrmaschine.AutoSize = True
        Me.TableLayoutPanel_Fuehrmaschine.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_Fuehrmaschine.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel_Fuehrmaschine.ColumnCount = 3
        Me.TableLayoutPanel_Fuehrmaschine.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Fuehrmaschine.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Fuehrmaschine.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_Fuehrmaschine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Fuehrmaschine.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Fuehrmaschine.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Fuehrmaschine.Name = "TableLayoutPanel_Fuehrmaschine"
        Me.TableLayoutPanel_Fuehrmaschine.RowCount = 3
        Me.TableLayoutPanel_Fuehrmaschine.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Fuehrmaschine.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Fuehrmaschine.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Fuehrmaschine.Size = New System.Drawing.Size(136, 30)
        Me.TableLayoutPanel_Fuehrmaschine.TabIndex = 108
        '
        'Training_Board_Fuehrmaschine_Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.TableLayoutPanel_Fuehrmaschine)
        Me.Name = "Training_Board_Fuehrmaschine_Control"
        Me.Size = New System.Drawing.Size(136, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel_Fuehrmaschine As System.Windows.Forms.TableLayoutPanel

End Class
