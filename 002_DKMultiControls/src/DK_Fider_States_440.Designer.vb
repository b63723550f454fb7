<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_Fider_States_440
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblName = New System.Windows.Forms.Label
        Me.I2 = New System.Windows.Forms.Label
        Me.I1 = New System.Windows.Forms.Label
        Me.L2 = New System.Windows.Forms.Label
        Me.L1 = New System.Windows.Forms.Label
        Me.L3 = New System.Windows.Forms.Label
        Me.I3 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FloralWhite
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.I3, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.I2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.I1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.L3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.L2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.L1, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(15, 15)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(155, 97)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.Black
        Me.lblName.Location = New System.Drawing.Point(57, 1)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(47, 30)
        Me.lblName.TabIndex = 10
        Me.lblName.Text = "Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'I2
        '
        Me.I2.AutoSize = True
        Me.I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.I2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.I2.ForeColor = System.Drawing.Color.Silver
        Me.I2.Location = New System.Drawing.Point(57, 63)
        Me.I2.Name = "I2"
        Me.I2.Size = New System.Drawing.Size(47, 33)
        Me.I2.TabIndex = 7
        Me.I2.Text = "I2"
        Me.I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'I1
        '
        Me.I1.AutoSize = True
        Me.I1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.I1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.I1.ForeColor = System.Drawing.Color.Silver
        Me.I1.Location = New System.Drawing.Point(4, 63)
        Me.I1.Name = "I1"
        Me.I1.Size = New System.Drawing.Size(46, 33)
        Me.I1.TabIndex = 6
        Me.I1.Text = "I1"
        Me.I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L2.ForeColor = System.Drawing.Color.Silver
        Me.L2.Location = New System.Drawing.Point(57, 32)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(47, 30)
        Me.L2.TabIndex = 4
        Me.L2.Text = "L2"
        Me.L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L1.ForeColor = System.Drawing.Color.Silver
        Me.L1.Location = New System.Drawing.Point(4, 32)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(46, 30)
        Me.L1.TabIndex = 3
        Me.L1.Text = "L1"
        Me.L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L3
        '
        Me.L3.AutoSize = True
        Me.L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L3.ForeColor = System.Drawing.Color.Silver
        Me.L3.Location = New System.Drawing.Point(111, 32)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(41, 30)
        Me.L3.TabIndex = 5
        Me.L3.Text = "L3"
        Me.L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'I3
        '
        Me.I3.AutoSize = True
        Me.I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.I3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.I3.ForeColor = System.Drawing.Color.Silver
        Me.I3.Location = New System.Drawing.Point(111, 63)
        Me.I3.Name = "I3"
        Me.I3.Size = New System.Drawing.Size(41, 33)
        Me.I3.TabIndex = 8
        Me.I3.Text = "I3"
        Me.I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DK_Fider_States_440
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DK_Fider_States_440"
        Me.Size = New System.Drawing.Size(187, 126)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents I2 As System.Windows.Forms.Label
    Friend WithEvents I1 As System.Windows.Forms.Label
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents I3 As System.Windows.Forms.Label
    Friend WithEvents L3 As System.Windows.Forms.Label

End Class
