<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_THD_440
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblValL2 = New System.Windows.Forms.Label()
        Me.lblL2 = New System.Windows.Forms.Label()
        Me.lblValL1 = New System.Windows.Forms.Label()
        Me.lblL1 = New System.Windows.Forms.Label()
        Me.lblValL3 = New System.Windows.Forms.Label()
        Me.lblL3 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblL3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblValL3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblValL2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblValL1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblL1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(155, 121)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lblValL2
        '
        Me.lblValL2.AutoSize = True
        Me.lblValL2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblValL2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValL2.ForeColor = System.Drawing.Color.Black
        Me.lblValL2.Location = New System.Drawing.Point(82, 63)
        Me.lblValL2.Name = "lblValL2"
        Me.lblValL2.Size = New System.Drawing.Size(69, 30)
        Me.lblValL2.TabIndex = 7
        Me.lblValL2.Text = "0.0%"
        Me.lblValL2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL2
        '
        Me.lblL2.AutoSize = True
        Me.lblL2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblL2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2.ForeColor = System.Drawing.Color.Black
        Me.lblL2.Location = New System.Drawing.Point(4, 63)
        Me.lblL2.Name = "lblL2"
        Me.lblL2.Size = New System.Drawing.Size(71, 30)
        Me.lblL2.TabIndex = 6
        Me.lblL2.Text = "L2"
        Me.lblL2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValL1
        '
        Me.lblValL1.AutoSize = True
        Me.lblValL1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblValL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValL1.ForeColor = System.Drawing.Color.Black
        Me.lblValL1.Location = New System.Drawing.Point(82, 32)
        Me.lblValL1.Name = "lblValL1"
        Me.lblValL1.Size = New System.Drawing.Size(69, 30)
        Me.lblValL1.TabIndex = 4
        Me.lblValL1.Text = "0.0%"
        Me.lblValL1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL1
        '
        Me.lblL1.AutoSize = True
        Me.lblL1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL1.ForeColor = System.Drawing.Color.Black
        Me.lblL1.Location = New System.Drawing.Point(4, 32)
        Me.lblL1.Name = "lblL1"
        Me.lblL1.Size = New System.Drawing.Size(71, 30)
        Me.lblL1.TabIndex = 3
        Me.lblL1.Text = "L1"
        Me.lblL1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblValL3
        '
        Me.lblValL3.AutoSize = True
        Me.lblValL3.BackColor = System.Drawing.Color.SteelBlue
        Me.lblValL3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblValL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValL3.ForeColor = System.Drawing.Color.Black
        Me.lblValL3.Location = New System.Drawing.Point(82, 94)
        Me.lblValL3.Name = "lblValL3"
        Me.lblValL3.Size = New System.Drawing.Size(69, 26)
        Me.lblValL3.TabIndex = 8
        Me.lblValL3.Text = "0.0%"
        Me.lblValL3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblL3
        '
        Me.lblL3.AutoSize = True
        Me.lblL3.BackColor = System.Drawing.Color.SteelBlue
        Me.lblL3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL3.ForeColor = System.Drawing.Color.Black
        Me.lblL3.Location = New System.Drawing.Point(4, 94)
        Me.lblL3.Name = "lblL3"
        Me.lblL3.Size = New System.Drawing.Size(71, 26)
        Me.lblL3.TabIndex = 9
        Me.lblL3.Text = "L3"
        Me.lblL3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.BackColor = System.Drawing.Color.AliceBlue
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(4, 1)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(71, 30)
        Me.lblName.TabIndex = 10
        Me.lblName.Text = "Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.AliceBlue
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(82, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 30)
        Me.Label1.TabIndex = 11
        '
        'DK_THD_440
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DK_THD_440"
        Me.Size = New System.Drawing.Size(161, 128)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblL3 As System.Windows.Forms.Label
    Friend WithEvents lblValL3 As System.Windows.Forms.Label
    Friend WithEvents lblValL2 As System.Windows.Forms.Label
    Friend WithEvents lblL2 As System.Windows.Forms.Label
    Friend WithEvents lblValL1 As System.Windows.Forms.Label
    Friend WithEvents lblL1 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
