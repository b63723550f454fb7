<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_Measurements_Main_440
    Inherits System.Windows.Forms.UserControl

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblFreq_L3 = New System.Windows.Forms.Label
        Me.lblFreq_L2 = New System.Windows.Forms.Label
        Me.lblFreq_L1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.lblTan_L3 = New System.Windows.Forms.Label
        Me.lblTan_L2 = New System.Windows.Forms.Label
        Me.lblTan_L1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.lblBattI = New System.Windows.Forms.Label
        Me.lblBattV = New System.Windows.Forms.Label
        Me.lblSupply = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblVN = New System.Windows.Forms.Label
        Me.lblIN = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblFreq_L3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFreq_L2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFreq_L1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(227, 68)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lblFreq_L3
        '
        Me.lblFreq_L3.AutoSize = True
        Me.lblFreq_L3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblFreq_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFreq_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreq_L3.ForeColor = System.Drawing.Color.Black
        Me.lblFreq_L3.Location = New System.Drawing.Point(153, 35)
        Me.lblFreq_L3.Name = "lblFreq_L3"
        Me.lblFreq_L3.Size = New System.Drawing.Size(70, 32)
        Me.lblFreq_L3.TabIndex = 5
        Me.lblFreq_L3.Text = "Hz"
        Me.lblFreq_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFreq_L2
        '
        Me.lblFreq_L2.AutoSize = True
        Me.lblFreq_L2.BackColor = System.Drawing.Color.LightBlue
        Me.lblFreq_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFreq_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreq_L2.ForeColor = System.Drawing.Color.Black
        Me.lblFreq_L2.Location = New System.Drawing.Point(78, 35)
        Me.lblFreq_L2.Name = "lblFreq_L2"
        Me.lblFreq_L2.Size = New System.Drawing.Size(68, 32)
        Me.lblFreq_L2.TabIndex = 4
        Me.lblFreq_L2.Text = "Hz"
        Me.lblFreq_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFreq_L1
        '
        Me.lblFreq_L1.AutoSize = True
        Me.lblFreq_L1.BackColor = System.Drawing.Color.Bisque
        Me.lblFreq_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFreq_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreq_L1.ForeColor = System.Drawing.Color.Black
        Me.lblFreq_L1.Location = New System.Drawing.Point(4, 35)
        Me.lblFreq_L1.Name = "lblFreq_L1"
        Me.lblFreq_L1.Size = New System.Drawing.Size(67, 32)
        Me.lblFreq_L1.TabIndex = 3
        Me.lblFreq_L1.Text = "Hz"
        Me.lblFreq_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Bisque
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 33)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Freq L1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.LightBlue
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(78, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 33)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Freq L2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(153, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 33)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Freq L3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblTan_L3, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTan_L2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblTan_L1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(7, 80)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(227, 68)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'lblTan_L3
        '
        Me.lblTan_L3.AutoSize = True
        Me.lblTan_L3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblTan_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTan_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTan_L3.ForeColor = System.Drawing.Color.Black
        Me.lblTan_L3.Location = New System.Drawing.Point(153, 35)
        Me.lblTan_L3.Name = "lblTan_L3"
        Me.lblTan_L3.Size = New System.Drawing.Size(70, 32)
        Me.lblTan_L3.TabIndex = 5
        Me.lblTan_L3.Text = "%"
        Me.lblTan_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTan_L2
        '
        Me.lblTan_L2.AutoSize = True
        Me.lblTan_L2.BackColor = System.Drawing.Color.LightBlue
        Me.lblTan_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTan_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTan_L2.ForeColor = System.Drawing.Color.Black
        Me.lblTan_L2.Location = New System.Drawing.Point(78, 35)
        Me.lblTan_L2.Name = "lblTan_L2"
        Me.lblTan_L2.Size = New System.Drawing.Size(68, 32)
        Me.lblTan_L2.TabIndex = 4
        Me.lblTan_L2.Text = "%"
        Me.lblTan_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTan_L1
        '
        Me.lblTan_L1.AutoSize = True
        Me.lblTan_L1.BackColor = System.Drawing.Color.Bisque
        Me.lblTan_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTan_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTan_L1.ForeColor = System.Drawing.Color.Black
        Me.lblTan_L1.Location = New System.Drawing.Point(4, 35)
        Me.lblTan_L1.Name = "lblTan_L1"
        Me.lblTan_L1.Size = New System.Drawing.Size(67, 32)
        Me.lblTan_L1.TabIndex = 3
        Me.lblTan_L1.Text = "%"
        Me.lblTan_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Bisque
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 33)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Tan L1"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.LightBlue
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(78, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 33)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Tan L2"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(153, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 33)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Tan L3"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 11.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblBattI, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblBattV, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblSupply, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 2, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(7, 154)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(227, 68)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'lblBattI
        '
        Me.lblBattI.AutoSize = True
        Me.lblBattI.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblBattI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBattI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBattI.ForeColor = System.Drawing.Color.Black
        Me.lblBattI.Location = New System.Drawing.Point(153, 35)
        Me.lblBattI.Name = "lblBattI"
        Me.lblBattI.Size = New System.Drawing.Size(70, 32)
        Me.lblBattI.TabIndex = 5
        Me.lblBattI.Text = "A"
        Me.lblBattI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBattV
        '
        Me.lblBattV.AutoSize = True
        Me.lblBattV.BackColor = System.Drawing.Color.LightBlue
        Me.lblBattV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBattV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBattV.ForeColor = System.Drawing.Color.Black
        Me.lblBattV.Location = New System.Drawing.Point(78, 35)
        Me.lblBattV.Name = "lblBattV"
        Me.lblBattV.Size = New System.Drawing.Size(68, 32)
        Me.lblBattV.TabIndex = 4
        Me.lblBattV.Text = "V"
        Me.lblBattV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSupply
        '
        Me.lblSupply.AutoSize = True
        Me.lblSupply.BackColor = System.Drawing.Color.Bisque
        Me.lblSupply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSupply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupply.ForeColor = System.Drawing.Color.Black
        Me.lblSupply.Location = New System.Drawing.Point(4, 35)
        Me.lblSupply.Name = "lblSupply"
        Me.lblSupply.Size = New System.Drawing.Size(67, 32)
        Me.lblSupply.TabIndex = 3
        Me.lblSupply.Text = "V"
        Me.lblSupply.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Bisque
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 33)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Supply"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.LightBlue
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(78, 1)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 33)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Batt-V"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(153, 1)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 33)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Batt-I"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblIN, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblVN, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label19, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 1, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(7, 228)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(227, 68)
        Me.TableLayoutPanel4.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Bisque
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(4, 1)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 33)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "VN"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.LightBlue
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(115, 1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(108, 33)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "IN"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVN
        '
        Me.lblVN.AutoSize = True
        Me.lblVN.BackColor = System.Drawing.Color.Bisque
        Me.lblVN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVN.ForeColor = System.Drawing.Color.Black
        Me.lblVN.Location = New System.Drawing.Point(4, 35)
        Me.lblVN.Name = "lblVN"
        Me.lblVN.Size = New System.Drawing.Size(104, 32)
        Me.lblVN.TabIndex = 3
        Me.lblVN.Text = "V"
        Me.lblVN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIN
        '
        Me.lblIN.AutoSize = True
        Me.lblIN.BackColor = System.Drawing.Color.LightBlue
        Me.lblIN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIN.ForeColor = System.Drawing.Color.Black
        Me.lblIN.Location = New System.Drawing.Point(115, 35)
        Me.lblIN.Name = "lblIN"
        Me.lblIN.Size = New System.Drawing.Size(108, 32)
        Me.lblIN.TabIndex = 4
        Me.lblIN.Text = "A"
        Me.lblIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DK_Measurements_Main_440
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DK_Measurements_Main_440"
        Me.Size = New System.Drawing.Size(242, 305)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblFreq_L3 As System.Windows.Forms.Label
    Friend WithEvents lblFreq_L2 As System.Windows.Forms.Label
    Friend WithEvents lblFreq_L1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTan_L3 As System.Windows.Forms.Label
    Friend WithEvents lblTan_L2 As System.Windows.Forms.Label
    Friend WithEvents lblTan_L1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBattI As System.Windows.Forms.Label
    Friend WithEvents lblBattV As System.Windows.Forms.Label
    Friend WithEvents lblSupply As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblIN As System.Windows.Forms.Label
    Friend WithEvents lblVN As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label

End Class
