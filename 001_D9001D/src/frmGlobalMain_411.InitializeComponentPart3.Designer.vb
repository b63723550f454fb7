Namespace D9001D
Partial Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Lbl_Mains_Val_A_I2
        '
        Me.Lbl_Mains_Val_A_I2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A_I2.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_A_I2.Name = "Lbl_Mains_Val_A_I2"
        Me.Lbl_Mains_Val_A_I2.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_A_I2.TabIndex = 6
        Me.Lbl_Mains_Val_A_I2.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_I1
        '
        Me.Lbl_Mains_Val_A_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_I1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A_I1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_A_I1.Name = "Lbl_Mains_Val_A_I1"
        Me.Lbl_Mains_Val_A_I1.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_A_I1.TabIndex = 5
        Me.Lbl_Mains_Val_A_I1.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I3
        '
        Me.Lbl_Mains_Nm_A_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_I3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A_I3.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_A_I3.Name = "Lbl_Mains_Nm_A_I3"
        Me.Lbl_Mains_Nm_A_I3.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_A_I3.TabIndex = 4
        Me.Lbl_Mains_Nm_A_I3.Text = "I3"
        Me.Lbl_Mains_Nm_A_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I2
        '
        Me.Lbl_Mains_Nm_A_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_I2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A_I2.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_A_I2.Name = "Lbl_Mains_Nm_A_I2"
        Me.Lbl_Mains_Nm_A_I2.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_A_I2.TabIndex = 3
        Me.Lbl_Mains_Nm_A_I2.Text = "I2"
        Me.Lbl_Mains_Nm_A_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_I1
        '
        Me.Lbl_Mains_Nm_A_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_I1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A_I1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_A_I1.Name = "Lbl_Mains_Nm_A_I1"
        Me.Lbl_Mains_Nm_A_I1.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_A_I1.TabIndex = 2
        Me.Lbl_Mains_Nm_A_I1.Text = "I1"
        Me.Lbl_Mains_Nm_A_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Pf
        '
        Me.TblLytPnl_Main_Pf.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Pf.ColumnCount = 4
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_V3, 2, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_V1, 0, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_V2, 1, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_Tot, 3, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_V1, 0, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_V2, 1, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_Tot, 3, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_V3, 2, 1)
        Me.TblLytPnl_Main_Pf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_Pf.Location = New System.Drawing.Point(437, 352)
        Me.TblLytPnl_Main_Pf.Name = "TblLytPnl_Main_Pf"
        Me.TblLytPnl_Main_Pf.RowCount = 2
        Me.TblLytPnl_Main_Pf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Pf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Pf.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_Pf.TabIndex = 6
        '
        'Lbl_Mains_Nm_Pf_V3
        '
        Me.Lbl_Mains_Nm_Pf_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Pf_V3.Location = New System.Drawing.Point(266, 1)
        Me.Lbl_Mains_Nm_Pf_V3.Name = "Lbl_Mains_Nm_Pf_V3"
        Me.Lbl_Mains_Nm_Pf_V3.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_Pf_V3.TabIndex = 11
        Me.Lbl_Mains_Nm_Pf_V3.Text = "Pf 3"
        Me.Lbl_Mains_Nm_Pf_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_Pf_V1
        '
        Me.Lbl_Mains_Nm_Pf_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Pf_V1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_Pf_V1.Name = "Lbl_Mains_Nm_Pf_V1"
        Me.Lbl_Mains_Nm_Pf_V1.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_Pf_V1.TabIndex = 8
        Me.Lbl_Mains_Nm_Pf_V1.Text = "Pf 1"
        Me.Lbl_Mains_Nm_Pf_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_Pf_V2
        '
        Me.Lbl_Mains_Nm_Pf_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Pf_V2.Location = New System.Drawing.Point(135, 1)
        Me.Lbl_Mains_Nm_Pf_V2.Name = "Lbl_Mains_Nm_Pf_V2"
        Me.Lbl_Mains_Nm_Pf_V2.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_Pf_V2.TabIndex = 9
        Me.Lbl_Mains_Nm_Pf_V2.Text = "Pf 2"
        Me.Lbl_Mains_Nm_Pf_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_Pf_Tot
        '
        Me.Lbl_Mains_Nm_Pf_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Pf_Tot.Location = New System.Drawing.Point(397, 1)
        Me.Lbl_Mains_Nm_Pf_Tot.Name = "Lbl_Mains_Nm_Pf_Tot"
        Me.Lbl_Mains_Nm_Pf_Tot.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_Pf_Tot.TabIndex = 4
        Me.Lbl_Mains_Nm_Pf_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_V1
        '
        Me.Lbl_Mains_Val_Pf_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Pf_V1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_Pf_V1.Name = "Lbl_Mains_Val_Pf_V1"
        Me.Lbl_Mains_Val_Pf_V1.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_Pf_V1.TabIndex = 5
        Me.Lbl_Mains_Val_Pf_V1.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_V2
        '
        Me.Lbl_Mains_Val_Pf_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Pf_V2.Location = New System.Drawing.Point(135, 25)
        Me.Lbl_Mains_Val_Pf_V2.Name = "Lbl_Mains_Val_Pf_V2"
        Me.Lbl_Mains_Val_Pf_V2.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_Pf_V2.TabIndex = 6
        Me.Lbl_Mains_Val_Pf_V2.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_Tot
        '
        Me.Lbl_Mains_Val_Pf_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Pf_Tot.Location = New System.Drawing.Point(397, 25)
        Me.Lbl_Mains_Val_Pf_Tot.Name = "Lbl_Mains_Val_Pf_Tot"
        Me.Lbl_Mains_Val_Pf_Tot.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_Pf_Tot.TabIndex = 8
        Me.Lbl_Mains_Val_Pf_Tot.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_V3
        '
        Me.Lbl_Mains_Val_Pf_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Pf_V3.Location = New System.Drawing.Point(266, 25)
        Me.Lbl_Mains_Val_Pf_V3.Name = "Lbl_Mains_Val_Pf_V3"
        Me.Lbl_Mains_Val_Pf_V3.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_Pf_V3.TabIndex = 7
        Me.Lbl_Mains_Val_Pf_V3.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_FrqNCur
        '
        Me.TblLytPnl_Main_FrqNCur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_FrqNCur.ColumnCount = 2
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_Hz_NA, 0, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_A_NCur, 1, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_Hz_NA, 0, 1)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_A_NCur, 1, 1)
        Me.TblLytPnl_Main_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_FrqNCur.Location = New System.Drawing.Point(19, 352)
        Me.TblLytPnl_Main_FrqNCur.Name = "TblLytPnl_Main_FrqNCur"
        Me.TblLytPnl_Main_FrqNCur.RowCount = 2
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Main_FrqNCur.TabIndex = 5
        '
        'Lbl_Mains_Nm_Hz_NA
        '
        Me.Lbl_Mains_Nm_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Hz_NA.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_Hz_NA.Name = "Lbl_Mains_Nm_Hz_NA"
        Me.Lbl_Mains_Nm_Hz_NA.Size = New System.Drawing.Size(192, 23)
        Me.Lbl_Mains_Nm_Hz_NA.TabIndex = 2
        Me.Lbl_Mains_Nm_Hz_NA.Text = "Frequency"
        Me.Lbl_Mains_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_NCur
        '
        Me.Lbl_Mains_Nm_A_NCur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_NCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A_NCur.Location = New System.Drawing.Point(203, 1)
        Me.Lbl_Mains_Nm_A_NCur.Name = "Lbl_Mains_Nm_A_NCur"
        Me.Lbl_Mains_Nm_A_NCur.Size = New System.Drawing.Size(193, 23)
        Me.Lbl_Mains_Nm_A_NCur.TabIndex = 3
        Me.Lbl_Mains_Nm_A_NCur.Text = "Neutral Curr."
        Me.Lbl_Mains_Nm_A_NCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Hz_NA
        '
        Me.Lbl_Mains_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Hz_NA.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_Hz_NA.Name = "Lbl_Mains_Val_Hz_NA"
        Me.Lbl_Mains_Val_Hz_NA.Size = New System.Drawing.Size(192, 24)
        Me.Lbl_Mains_Val_Hz_NA.TabIndex = 9
        Me.Lbl_Mains_Val_Hz_NA.Text = "0.0 Hz"
        Me.Lbl_Mains_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_NCur
        '
        Me.Lbl_Mains_Val_A_NCur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_NCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A_NCur.Location = New System.Drawing.Point(203, 25)
        Me.Lbl_Mains_Val_A_NCur.Name = "Lbl_Mains_Val_A_NCur"
        Me.Lbl_Mains_Val_A_NCur.Size = New System.Drawing.Size(193, 24)
        Me.Lbl_Mains_Val_A_NCur.TabIndex = 10
        Me.Lbl_Mains_Val_A_NCur.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_NCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Pf
        '
        Me.Lbl_Mains_Cap_Pf.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Mains_Cap_Pf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Pf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_Pf.Location = New System.Drawing.Point(437, 322)
        Me.Lbl_Mains_Cap_Pf.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Pf.Name = "Lbl_Mains_Cap_Pf"
        Me.Lbl_Mains_Cap_Pf.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_Mains_Cap_Pf.TabIndex = 15
        Me.Lbl_Mains_Cap_Pf.Text = "Power Factor"
        Me.Lbl_Mains_Cap_Pf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_FrqNCur
        '
        Me.Lbl_Mains_Cap_FrqNCur.BackColor = System.Drawing.Color.LightSlateGray
        Me.Lbl_Mains_Cap_FrqNCur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_FrqNCur.Location = New System.Drawing.Point(19, 322)
        Me.Lbl_Mains_Cap_FrqNCur.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_FrqNCur.Name = "Lbl_Mains_Cap_FrqNCur"
        Me.Lbl_Mains_Cap_FrqNCur.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_FrqNCur.TabIndex = 18
        Me.Lbl_Mains_Cap_FrqNCur.Text = "Frequency / Neutral Current"
        Me.Lbl_Mains_Cap_FrqNCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Cur
        '
        Me.Lbl_Mains_Cap_Cur.BackColor = System.Drawing.Color.DarkKhaki
        Me.Lbl_Mains_Cap_Cur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Cur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_Cur.Location = New System.Drawing.Point(19, 222)
        Me.Lbl_Mains_Cap_Cur.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Cur.Name = "Lbl_Mains_Cap_Cur"
        Me.Lbl_Mains_Cap_Cur.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_Cur.TabIndex = 17
        Me.Lbl_Mains_Cap_Cur.Text = "Currents"
        Me.Lbl_Mains_Cap_Cur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_S
        '
        Me.Lbl_Mains_Cap_S.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_S.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_S.Location = New System.Drawing.Point(437, 222)
        Me.Lbl_Mains_Cap_S.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_S.Name = "Lbl_Mains_Cap_S"
        Me.Lbl_Mains_Cap_S.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_Mains_Cap_S.TabIndex = 12
        Me.Lbl_Mains_Cap_S.Text = "Apparent  Power (S)"
        Me.Lbl_Mains_Cap_S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Q
        '
        Me.Lbl_Mains_Cap_Q.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_Q.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_Q.Location = New System.Drawing.Point(437, 122)
        Me.Lbl_Mains_Cap_Q.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Q.Name = "Lbl_Mains_Cap_Q"
        Me.Lbl_Mains_Cap_Q.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_Mains_Cap_Q.TabIndex = 11
        Me.Lbl_Mains_Cap_Q.Text = "Reactive Power (Q)"
        Me.Lbl_Mains_Cap_Q.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_P
        '
        Me.Lbl_Mains_Cap_P.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_P.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_P.Location = New System.Drawing.Point(437, 22)
        Me.Lbl_Mains_Cap_P.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_P.Name = "Lbl_Mains_Cap_P"
        Me.Lbl_Mains_Cap_P.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_Mains_Cap_P.TabIndex = 14
        Me.Lbl_Mains_Cap_P.Text = "Active Power (P)"
        Me.Lbl_Mains_Cap_P.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtN
        '
        Me.Lbl_Mains_Cap_PhtN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_PhtN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_PhtN.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Mains_Cap_PhtN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtN.Name = "Lbl_Mains_Cap_PhtN"
        Me.Lbl_Mains_Cap_PhtN.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_PhtN.TabIndex = 13
        Me.Lbl_Mains_Cap_PhtN.Text = "Phase To Neutral Voltages"
        Me.Lbl_Mains_Cap_PhtN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_DigitalIO
        '
        Me.TabPg_DigitalIO.Controls.Add(Me.Panel_Output_1)
        Me.TabPg_DigitalIO.Controls.Add(Me.Panel_Input_1)
        Me.TabPg_DigitalIO.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_DigitalIO.Name = "TabPg_DigitalIO"
        Me.TabPg_DigitalIO.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_DigitalIO.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_DigitalIO.TabIndex = 1
        Me.TabPg_DigitalIO.Text = "Digital IO"
        Me.TabPg_DigitalIO.UseVisualStyleBackColor = True
        '
        'Panel_Output_1
        '
        Me.Panel_Output_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_1)
        Me.Panel_Output_1.Controls.Add(Me.Label345)
        Me.Panel_Output_1.Controls.Add(Me.Label346)
        Me.Panel_Output_1.Controls.Add(Me.Label347)
        Me.Panel_Output_1.Location = New System.Drawing.Point(25, 161)
        Me.Panel_Output_1.Name = "Panel_Output_1"
        Me.Panel_Output_1.Size = New System.Drawing.Size(643, 123)
        Me.Panel_Output_1.TabIndex = 47
        '
        'Lbl_Output_stt_2
        '
        Me.Lbl_Output_stt_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_stt_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_stt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_stt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_stt_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_stt_2.Location = New System.Drawing.Point(479, 79)
        Me.Lbl_Output_stt_2.Name = "Lbl_Output_stt_2"
        Me.Lbl_Output_stt_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_stt_2.TabIndex = 72
        Me.Lbl_Output_stt_2.Text = "N/A"
        Me.Lbl_Output_stt_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_stt_1
        '
        Me.Lbl_Output_stt_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_stt_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_stt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_stt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_stt_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_stt_1.Location = New System.Drawing.Point(479, 44)
        Me.Lbl_Output_stt_1.Name = "Lbl_Output_stt_1"
        Me.Lbl_Output_stt_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_stt_1.TabIndex = 71
        Me.Lbl_Output_stt_1.Text = "N/A"
        Me.Lbl_Output_stt_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_2
        '
        Me.Lbl_Output_fnc_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_fnc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_fnc_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_fnc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_fnc_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_fnc_2.Location = New System.Drawing.Point(169, 79)
        Me.Lbl_Output_fnc_2.Name = "Lbl_Output_fnc_2"
        Me.Lbl_Output_fnc_2.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Output_fnc_2.TabIndex = 60
        Me.Lbl_Output_fnc_2.Text = "Digital Output"
        Me.Lbl_Output_fnc_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_1
        '
        Me.Lbl_Output_fnc_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_fnc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_fnc_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_fnc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_fnc_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_fnc_1.Location = New System.Drawing.Point(169, 44)
        Me.Lbl_Output_fnc_1.Name = "Lbl_Output_fnc_1"
        Me.Lbl_Output_fnc_1.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Output_fnc_1.TabIndex = 59
        Me.Lbl_Output_fnc_1.Text = "Digital Output"
        Me.Lbl_Output_fnc_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_2
        '
        Me.Lbl_Output_No_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_No_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_No_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_No_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_No_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_No_2.Location = New System.Drawing.Point(9, 79)
        Me.Lbl_Output_No_2.Name = "Lbl_Output_No_2"
        Me.Lbl_Output_No_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_No_2.TabIndex = 48
        Me.Lbl_Output_No_2.Text = "2"
        Me.Lbl_Output_No_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_1
        '
        Me.Lbl_Output_No_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_No_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_No_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_No_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_No_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_No_1.Location = New System.Drawing.Point(9, 44)
        Me.Lbl_Output_No_1.Name = "Lbl_Output_No_1"
        Me.Lbl_Output_No_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_No_1.TabIndex = 47
        Me.Lbl_Output_No_1.Text = "1"
        Me.Lbl_Output_No_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label345
        '
        Me.Label345.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label345.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label345.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label345.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label345.ForeColor = System.Drawing.Color.Black
        Me.Label345.Location = New System.Drawing.Point(479, 9)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(150, 30)
        Me.Label345.TabIndex = 45
        Me.Label345.Text = "State"
        Me.Label345.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label346
        '
        Me.Label346.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label346.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label346.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label346.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label346.ForeColor = System.Drawing.Color.Black
        Me.Label346.Location = New System.Drawing.Point(169, 9)
        Me.Label346.Name = "Label346"
        Me.Label346.Size = New System.Drawing.Size(300, 30)
        Me.Label346.TabIndex = 44
        Me.Label346.Text = "Function Name"
        Me.Label346.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label347
        '
        Me.Label347.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label347.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label347.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label347.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label347.ForeColor = System.Drawing.Color.Black
        Me.Label347.Location = New System.Drawing.Point(9, 9)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(150, 30)
        Me.Label347.TabIndex = 43
        Me.Label347.Text = "Output Number"
        Me.Label347.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Input_1
        '
        Me.Panel_Input_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_1)
        Me.Panel_Input_1.Controls.Add(Me.Label79)
        Me.Panel_Input_1.Controls.Add(Me.Label80)
        Me.Panel_Input_1.Controls.Add(Me.Label81)
        Me.Panel_Input_1.Location = New System.Drawing.Point(25, 25)
        Me.Panel_Input_1.Name = "Panel_Input_1"
        Me.Panel_Input_1.Size = New System.Drawing.Size(643, 120)
        Me.Panel_Input_1.TabIndex = 45
        '
        'Lbl_Input_stt_2
        '
        Me.Lbl_Input_stt_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_2.Location = New System.Drawing.Point(479, 79)
        Me.Lbl_Input_stt_2.Name = "Lbl_Input_stt_2"
        Me.Lbl_Input_stt_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_2.TabIndex = 72
        Me.Lbl_Input_stt_2.Text = "N/A"
        Me.Lbl_Input_stt_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_1
        '
        Me.Lbl_Input_stt_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_1.Location = New System.Drawing.Point(479, 44)
        Me.Lbl_Input_stt_1.Name = "Lbl_Input_stt_1"
        Me.Lbl_Input_stt_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_1.TabIndex = 71
        Me.Lbl_Input_stt_1.Text = "N/A"
        Me.Lbl_Input_stt_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_2
        '
        Me.Lbl_Input_fnc_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_2.Location = New System.Drawing.Point(169, 79)
        Me.Lbl_Input_fnc_2.Name = "Lbl_Input_fnc_2"
        Me.Lbl_Input_fnc_2.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_2.TabIndex = 60
        Me.Lbl_Input_fnc_2.Text = "Digital Input"
        Me.Lbl_Input_fnc_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_1
        '
        Me.Lbl_Input_fnc_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_1.Location = New System.Drawing.Point(169, 44)
        Me.Lbl_Input_fnc_1.Name = "Lbl_Input_fnc_1"
        Me.Lbl_Input_fnc_1.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_1.TabIndex = 59
        Me.Lbl_Input_fnc_1.Text = "Digital Input"
        Me.Lbl_Input_fnc_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_2
        '
        Me.Lbl_Input_No_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_2.Location = New System.Drawing.Point(9, 79)
        Me.Lbl_Input_No_2.Name = "Lbl_Input_No_2"
        Me.Lbl_Input_No_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_2.TabIndex = 48
        Me.Lbl_Input_No_2.Text = "2"
        Me.Lbl_Input_No_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_1
        '
        Me.Lbl_Input_No_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_1.Location = New System.Drawing.Point(9, 44)
        Me.Lbl_Input_No_1.Name = "Lbl_Input_No_1"
        Me.Lbl_Input_No_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_1.TabIndex = 47
        Me.Lbl_Input_No_1.Text = "1"
        Me.Lbl_Input_No_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(479, 9)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(150, 30)
        Me.Label79.TabIndex = 45
        Me.Label79.Text = "State"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(169, 9)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(300, 30)
        Me.Label80.TabIndex = 44
        Me.Label80.Text = "Function Name"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(9, 9)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(150, 30)
        Me.Label81.TabIndex = 43
        Me.Label81.Text = "Input Number"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Scope
        '
        Me.TabPg_Scope.AutoScroll = True
        Me.TabPg_Scope.Controls.Add(Me.Grp_Harmonics_Channel_Selected)
        Me.TabPg_Scope.Controls.Add(Me.Chart1)
        Me.TabPg_Scope.Controls.Add(Me.Btn_ReadHarmonics)
        Me.TabPg_Scope.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Scope.Name = "TabPg_Scope"
        Me.TabPg_Scope.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Scope.TabIndex = 2
        Me.TabPg_Scope.Text = "Scope"
        Me.TabPg_Scope.UseVisualStyleBackColor = True
        '
        'Grp_Harmonics_Channel_Selected
        '
        Me.Grp_Harmonics_Channel_Selected.BackColor = System.Drawing.Color.Transparent
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_Scope_Scl_Down)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_Scope_Scl_Up)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor8)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor7)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor5)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor4)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor6)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor2)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor3)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor1)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I3)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Btn_SelectColor)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_U31)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I2)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_U23)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_I1)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_L3)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_U12)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_L2)
        Me.Grp_Harmonics_Channel_Selected.Controls.Add(Me.Chk_Harmonics_L1)
        Me.Grp_Harmonics_Channel_Selected.Location = New System.Drawing.Point(614, 24)
        Me.Grp_Harmonics_Channel_Selected.Name = "Grp_Harmonics_Channel_Selected"
        Me.Grp_Harmonics_Channel_Selected.Size = New System.Drawing.Size(115, 374)
        Me.Grp_Harmonics_Channel_Selected.TabIndex = 2
        Me.Grp_Harmonics_Channel_Selected.TabStop = False
        Me.Grp_Harmonics_Channel_Selected.Text = "Channels"
        '
        'Btn_Scope_Scl_Down
        '
        Me.Btn_Scope_Scl_Down.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_Scope_Scl_Down.Location = New System.Drawing.Point(6, 343)
        Me.Btn_Scope_Scl_Down.Name = "Btn_Scope_Scl_Down"
        Me.Btn_Scope_Scl_Down.Size = New System.Drawing.Size(25, 25)
        Me.Btn_Scope_Scl_Down.TabIndex = 17
        Me.Btn_Scope_Scl_Down.Text = "q"
        Me.Btn_Scope_Scl_Down.UseVisualStyleBackColor = True
        '
        'Btn_Scope_Scl_Up
        '
        Me.Btn_Scope_Scl_Up.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Scope_Scl_Up.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_Scope_Scl_Up.ForeColor = System.Drawing.Color.Black
        Me.Btn_Scope_Scl_Up.Location = New System.Drawing.Point(6, 313)
        Me.Btn_Scope_Scl_Up.Name = "Btn_Scope_Scl_Up"
        Me.Btn_Scope_Scl_Up.Size = New System.Drawing.Size(25, 25)
        Me.Btn_Scope_Scl_Up.TabIndex = 16
        Me.Btn_Scope_Scl_Up.Text = "p"
        Me.Btn_Scope_Scl_Up.UseVisualStyleBackColor = False
        '
        'Btn_SelectColor8
        '
        Me.Btn_SelectColor8.Location = New System.Drawing.Point(19, 202)
        Me.Btn_SelectColor8.Name = "Btn_SelectColor8"
        Me.Btn_SelectColor8.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor8.TabIndex = 4
        Me.Btn_SelectColor8.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor7
        '
        Me.Btn_SelectColor7.Location = New System.Drawing.Point(19, 179)
        Me.Btn_SelectColor7.Name = "Btn_SelectColor7"
        Me.Btn_SelectColor7.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor7.TabIndex = 4
        Me.Btn_SelectColor7.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor5
        '
        Me.Btn_SelectColor5.Location = New System.Drawing.Point(19, 134)
        Me.Btn_SelectColor5.Name = "Btn_SelectColor5"
        Me.Btn_SelectColor5.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor5.TabIndex = 4
        Me.Btn_SelectColor5.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor4
        '
        Me.Btn_SelectColor4.Location = New System.Drawing.Point(19, 111)
        Me.Btn_SelectColor4.Name = "Btn_SelectColor4"
        Me.Btn_SelectColor4.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor4.TabIndex = 4
        Me.Btn_SelectColor4.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor6
        '
        Me.Btn_SelectColor6.Location = New System.Drawing.Point(19, 157)
        Me.Btn_SelectColor6.Name = "Btn_SelectColor6"
        Me.Btn_SelectColor6.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor6.TabIndex = 4
        Me.Btn_SelectColor6.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor2
        '
        Me.Btn_SelectColor2.Location = New System.Drawing.Point(19, 66)
        Me.Btn_SelectColor2.Name = "Btn_SelectColor2"
        Me.Btn_SelectColor2.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor2.TabIndex = 4
        Me.Btn_SelectColor2.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor3
        '
        Me.Btn_SelectColor3.Location = New System.Drawing.Point(19, 89)
        Me.Btn_SelectColor3.Name = "Btn_SelectColor3"
        Me.Btn_SelectColor3.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor3.TabIndex = 4
        Me.Btn_SelectColor3.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor1
        '
        Me.Btn_SelectColor1.Location = New System.Drawing.Point(19, 43)
        Me.Btn_SelectColor1.Name = "Btn_SelectColor1"
        Me.Btn_SelectColor1.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor1.TabIndex = 4
        Me.Btn_SelectColor1.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I3
        '
        Me.Chk_Harmonics_I3.AutoSize = True
        Me.Chk_Harmonics_I3.Location = New System.Drawing.Point(45, 205)
        Me.Chk_Harmonics_I3.Name = "Chk_Harmonics_I3"
        Me.Chk_Harmonics_I3.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I3.TabIndex = 2
        Me.Chk_Harmonics_I3.Text = "I3"
        Me.Chk_Harmonics_I3.UseVisualStyleBackColor = True
        '
        'Btn_SelectColor
        '
        Me.Btn_SelectColor.Location = New System.Drawing.Point(19, 21)
        Me.Btn_SelectColor.Name = "Btn_SelectColor"
        Me.Btn_SelectColor.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor.TabIndex = 4
        Me.Btn_SelectColor.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_U31
        '
        Me.Chk_Harmonics_U31.AutoSize = True
        Me.Chk_Harmonics_U31.Location = New System.Drawing.Point(45, 137)
        Me.Chk_Harmonics_U31.Name = "Chk_Harmonics_U31"
        Me.Chk_Harmonics_U31.Size = New System.Drawing.Size(46, 17)
        Me.Chk_Harmonics_U31.TabIndex = 2
        Me.Chk_Harmonics_U31.Text = "U31"
        Me.Chk_Harmonics_U31.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I2
        '
        Me.Chk_Harmonics_I2.AutoSize = True
        Me.Chk_Harmonics_I2.Location = New System.Drawing.Point(45, 182)
        Me.Chk_Harmonics_I2.Name = "Chk_Harmonics_I2"
        Me.Chk_Harmonics_I2.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I2.TabIndex = 1
        Me.Chk_Harmonics_I2.Text = "I2"
        Me.Chk_Harmonics_I2.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_U23
        '
        Me.Chk_Harmonics_U23.AutoSize = True
        Me.Chk_Harmonics_U23.Location = New System.Drawing.Point(45, 114)
        Me.Chk_Harmonics_U23.Name = "Chk_Harmonics_U23"
        Me.Chk_Harmonics_U23.Size = New System.Drawing.Size(46, 17)
        Me.Chk_Harmonics_U23.TabIndex = 1
        Me.Chk_Harmonics_U23.Text = "U23"
        Me.Chk_Harmonics_U23.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_I1
        '
        Me.Chk_Harmonics_I1.AutoSize = True
        Me.Chk_Harmonics_I1.Location = New System.Drawing.Point(45, 159)

    End Sub

End Class
End Namespace
