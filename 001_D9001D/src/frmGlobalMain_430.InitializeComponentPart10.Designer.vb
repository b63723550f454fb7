Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()

        'Label379
        '
        Label379.Text = "Qc17"
        Label379.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'Lbl_Chn17_Qc17_Val
        '
        Lbl_Chn17_Qc17_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_Qc17_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn17_Qc17_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn17_Qc17_Val.Name = "Lbl_Chn17_Qc17_Val"
        Lbl_Chn17_Qc17_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn17_Qc17_Val.TabIndex = 9
        Lbl_Chn17_Qc17_Val.Text = "0.0 KVArh"
        Lbl_Chn17_Qc17_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'Label381
        '
        Label381.BackColor = System.Drawing.Color.LightSteelBlue
        Label381.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label381.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label381.Location = New System.Drawing.Point(19, 186)
        Label381.Margin = New System.Windows.Forms.Padding(3)
        Label381.Name = "Label381"
        Label381.Size = New System.Drawing.Size(900, 25)
        Label381.TabIndex = 24
        Label381.Text = "Channel 17"
        Label381.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'TableLayoutPanel39
        '
        TableLayoutPanel39.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel39.ColumnCount = 7
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel39.Controls.Add(Lbl_Chn17_P_Val, 2, 1)
        TableLayoutPanel39.Controls.Add(Lbl_Chn17_I_Val, 1, 1)
        TableLayoutPanel39.Controls.Add(Lbl_Chn17_V_Val, 0, 1)
        TableLayoutPanel39.Controls.Add(Label385, 2, 0)
        TableLayoutPanel39.Controls.Add(Lbl_Chn17_I_Cap, 1, 0)
        TableLayoutPanel39.Controls.Add(Lbl_Chn17_V_Cap, 0, 0)
        TableLayoutPanel39.Controls.Add(Label388, 3, 0)
        TableLayoutPanel39.Controls.Add(Label389, 4, 0)
        TableLayoutPanel39.Controls.Add(Label390, 5, 0)
        TableLayoutPanel39.Controls.Add(Label391, 6, 0)
        TableLayoutPanel39.Controls.Add(Lbl_Chn17_Q_Val, 3, 1)
        TableLayoutPanel39.Controls.Add(Lbl_Chn17_S_Val, 4, 1)
        TableLayoutPanel39.Controls.Add(Lbl_Chn17_PF_Val, 5, 1)
        TableLayoutPanel39.Controls.Add(Lbl_Chn17_Tn_Val, 6, 1)
        TableLayoutPanel39.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel39.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel39.Name = "TableLayoutPanel39"
        TableLayoutPanel39.RowCount = 2
        TableLayoutPanel39.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel39.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel39.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel39.TabIndex = 22
        '
        'Lbl_Chn17_P_Val
        '
        Lbl_Chn17_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn17_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn17_P_Val.Name = "Lbl_Chn17_P_Val"
        Lbl_Chn17_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn17_P_Val.TabIndex = 7
        Lbl_Chn17_P_Val.Text = "0.0 kW"
        Lbl_Chn17_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn17_I_Val
        '
        Lbl_Chn17_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn17_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn17_I_Val.Name = "Lbl_Chn17_I_Val"
        Lbl_Chn17_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn17_I_Val.TabIndex = 6
        Lbl_Chn17_I_Val.Text = "0.0 A"
        Lbl_Chn17_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn17_V_Val
        '
        Lbl_Chn17_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn17_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn17_V_Val.Name = "Lbl_Chn17_V_Val"
        Lbl_Chn17_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn17_V_Val.TabIndex = 5
        Lbl_Chn17_V_Val.Tag = ""
        Lbl_Chn17_V_Val.Text = "0.0 V"
        Lbl_Chn17_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label385
        '
        Label385.Dock = System.Windows.Forms.DockStyle.Fill
        Label385.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label385.Location = New System.Drawing.Point(260, 1)
        Label385.Name = "Label385"
        Label385.Size = New System.Drawing.Size(121, 33)
        Label385.TabIndex = 4
        Label385.Text = "Active Power (P)"
        Label385.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn17_I_Cap
        '
        Lbl_Chn17_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn17_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn17_I_Cap.Name = "Lbl_Chn17_I_Cap"
        Lbl_Chn17_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn17_I_Cap.TabIndex = 3
        Lbl_Chn17_I_Cap.Text = "I RMS"
        Lbl_Chn17_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn17_V_Cap
        '
        Lbl_Chn17_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn17_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn17_V_Cap.Name = "Lbl_Chn17_V_Cap"
        Lbl_Chn17_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn17_V_Cap.TabIndex = 2
        Lbl_Chn17_V_Cap.Text = "V-1"
        Lbl_Chn17_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label388
        '
        Label388.Dock = System.Windows.Forms.DockStyle.Fill
        Label388.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label388.Location = New System.Drawing.Point(388, 1)
        Label388.Name = "Label388"
        Label388.Size = New System.Drawing.Size(121, 33)
        Label388.TabIndex = 8
        Label388.Text = "Reactive Power (Q)"
        Label388.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label389
        '
        Label389.Dock = System.Windows.Forms.DockStyle.Fill
        Label389.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label389.Location = New System.Drawing.Point(516, 1)
        Label389.Name = "Label389"
        Label389.Size = New System.Drawing.Size(121, 33)
        Label389.TabIndex = 9
        Label389.Text = "Apparent Power (S)"
        Label389.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label390
        '
        Label390.Dock = System.Windows.Forms.DockStyle.Fill
        Label390.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label390.Location = New System.Drawing.Point(644, 1)
        Label390.Name = "Label390"
        Label390.Size = New System.Drawing.Size(121, 33)
        Label390.TabIndex = 10
        Label390.Text = "Power Factor (PF)"
        Label390.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label391
        '
        Label391.Dock = System.Windows.Forms.DockStyle.Fill
        Label391.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label391.Location = New System.Drawing.Point(772, 1)
        Label391.Name = "Label391"
        Label391.Size = New System.Drawing.Size(124, 33)
        Label391.TabIndex = 11
        Label391.Text = "Tangent (Tn)"
        Label391.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn17_Q_Val
        '
        Lbl_Chn17_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn17_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn17_Q_Val.Name = "Lbl_Chn17_Q_Val"
        Lbl_Chn17_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn17_Q_Val.TabIndex = 12
        Lbl_Chn17_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn17_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn17_S_Val
        '
        Lbl_Chn17_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn17_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn17_S_Val.Name = "Lbl_Chn17_S_Val"
        Lbl_Chn17_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn17_S_Val.TabIndex = 13
        Lbl_Chn17_S_Val.Text = "0.0 kVA"
        Lbl_Chn17_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn17_PF_Val
        '
        Lbl_Chn17_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn17_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn17_PF_Val.Name = "Lbl_Chn17_PF_Val"
        Lbl_Chn17_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn17_PF_Val.TabIndex = 14
        Lbl_Chn17_PF_Val.Text = "0.000"
        Lbl_Chn17_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn17_Tn_Val
        '
        Lbl_Chn17_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn17_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn17_Tn_Val.Name = "Lbl_Chn17_Tn_Val"
        Lbl_Chn17_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn17_Tn_Val.TabIndex = 15
        Lbl_Chn17_Tn_Val.Text = "0.0 %"
        Lbl_Chn17_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_17_1
        '
        Lbl_Channel_17_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_17_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_17_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_17_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_17_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_17_1.Name = "Lbl_Channel_17_1"
        Lbl_Channel_17_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_17_1.TabIndex = 23
        Lbl_Channel_17_1.Text = "Channel 17"
        Lbl_Channel_17_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel18
        '
        TabPg_Channel18.Controls.Add(TableLayoutPanel40)
        TabPg_Channel18.Controls.Add(Label405)
        TabPg_Channel18.Controls.Add(TableLayoutPanel41)
        TabPg_Channel18.Controls.Add(Lbl_Channel_18_1)
        TabPg_Channel18.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel18.Name = "TabPg_Channel18"
        TabPg_Channel18.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel18.TabIndex = 17
        TabPg_Channel18.Text = "Channel 18"
        TabPg_Channel18.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel40
        '
        TableLayoutPanel40.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel40.ColumnCount = 4
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel40.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel40.Controls.Add(Lbl_Chn18_Pi18_Val, 2, 1)
        TableLayoutPanel40.Controls.Add(Lbl_Chn18_dP_Val, 1, 1)
        TableLayoutPanel40.Controls.Add(Lbl_Chn18_dI_Val, 0, 1)
        TableLayoutPanel40.Controls.Add(Label400, 2, 0)
        TableLayoutPanel40.Controls.Add(Label401, 1, 0)
        TableLayoutPanel40.Controls.Add(Label402, 0, 0)
        TableLayoutPanel40.Controls.Add(Label403, 3, 0)
        TableLayoutPanel40.Controls.Add(Lbl_Chn18_Qc18_Val, 3, 1)
        TableLayoutPanel40.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel40.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel40.Name = "TableLayoutPanel40"
        TableLayoutPanel40.RowCount = 2
        TableLayoutPanel40.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel40.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel40.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel40.TabIndex = 29
        '
        'Lbl_Chn18_Pi18_Val
        '
        Lbl_Chn18_Pi18_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_Pi18_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn18_Pi18_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn18_Pi18_Val.Name = "Lbl_Chn18_Pi18_Val"
        Lbl_Chn18_Pi18_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn18_Pi18_Val.TabIndex = 7
        Lbl_Chn18_Pi18_Val.Text = "0.0 kWh"
        Lbl_Chn18_Pi18_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_dP_Val
        '
        Lbl_Chn18_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn18_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn18_dP_Val.Name = "Lbl_Chn18_dP_Val"
        Lbl_Chn18_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn18_dP_Val.TabIndex = 6
        Lbl_Chn18_dP_Val.Text = "0.0 kW"
        Lbl_Chn18_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_dI_Val
        '
        Lbl_Chn18_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn18_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn18_dI_Val.Name = "Lbl_Chn18_dI_Val"
        Lbl_Chn18_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn18_dI_Val.TabIndex = 5
        Lbl_Chn18_dI_Val.Tag = ""
        Lbl_Chn18_dI_Val.Text = "0.0 A"
        Lbl_Chn18_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label400
        '
        Label400.Dock = System.Windows.Forms.DockStyle.Fill
        Label400.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label400.Location = New System.Drawing.Point(452, 1)
        Label400.Name = "Label400"
        Label400.Size = New System.Drawing.Size(217, 33)
        Label400.TabIndex = 4
        Label400.Text = "Pi18"
        Label400.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label401
        '
        Label401.Dock = System.Windows.Forms.DockStyle.Fill
        Label401.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label401.Location = New System.Drawing.Point(228, 1)
        Label401.Name = "Label401"
        Label401.Size = New System.Drawing.Size(217, 33)
        Label401.TabIndex = 3
        Label401.Text = "dP"
        Label401.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label402
        '
        Label402.Dock = System.Windows.Forms.DockStyle.Fill
        Label402.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label402.Location = New System.Drawing.Point(4, 1)
        Label402.Name = "Label402"
        Label402.Size = New System.Drawing.Size(217, 33)
        Label402.TabIndex = 2
        Label402.Text = "dI"
        Label402.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label403
        '
        Label403.Dock = System.Windows.Forms.DockStyle.Fill
        Label403.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label403.Location = New System.Drawing.Point(676, 1)
        Label403.Name = "Label403"
        Label403.Size = New System.Drawing.Size(220, 33)
        Label403.TabIndex = 8
        Label403.Text = "Qc18"
        Label403.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_Qc18_Val
        '
        Lbl_Chn18_Qc18_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_Qc18_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn18_Qc18_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn18_Qc18_Val.Name = "Lbl_Chn18_Qc18_Val"
        Lbl_Chn18_Qc18_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn18_Qc18_Val.TabIndex = 9
        Lbl_Chn18_Qc18_Val.Text = "0.0 KVArh"
        Lbl_Chn18_Qc18_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label405
        '
        Label405.BackColor = System.Drawing.Color.LightSteelBlue
        Label405.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label405.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label405.Location = New System.Drawing.Point(19, 186)
        Label405.Margin = New System.Windows.Forms.Padding(3)
        Label405.Name = "Label405"
        Label405.Size = New System.Drawing.Size(900, 25)
        Label405.TabIndex = 28
        Label405.Text = "Channel 18"
        Label405.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel41
        '
        TableLayoutPanel41.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel41.ColumnCount = 7
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel41.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel41.Controls.Add(Lbl_Chn18_P_Val, 2, 1)
        TableLayoutPanel41.Controls.Add(Lbl_Chn18_I_Val, 1, 1)
        TableLayoutPanel41.Controls.Add(Lbl_Chn18_V_Val, 0, 1)
        TableLayoutPanel41.Controls.Add(Label409, 2, 0)
        TableLayoutPanel41.Controls.Add(Lbl_Chn18_I_Cap, 1, 0)
        TableLayoutPanel41.Controls.Add(Lbl_Chn18_V_Cap, 0, 0)
        TableLayoutPanel41.Controls.Add(Label412, 3, 0)
        TableLayoutPanel41.Controls.Add(Label413, 4, 0)
        TableLayoutPanel41.Controls.Add(Label414, 5, 0)
        TableLayoutPanel41.Controls.Add(Label415, 6, 0)
        TableLayoutPanel41.Controls.Add(Lbl_Chn18_Q_Val, 3, 1)
        TableLayoutPanel41.Controls.Add(Lbl_Chn18_S_Val, 4, 1)
        TableLayoutPanel41.Controls.Add(Lbl_Chn18_PF_Val, 5, 1)
        TableLayoutPanel41.Controls.Add(Lbl_Chn18_Tn_Val, 6, 1)
        TableLayoutPanel41.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel41.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel41.Name = "TableLayoutPanel41"
        TableLayoutPanel41.RowCount = 2
        TableLayoutPanel41.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel41.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel41.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel41.TabIndex = 26
        '
        'Lbl_Chn18_P_Val
        '
        Lbl_Chn18_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn18_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn18_P_Val.Name = "Lbl_Chn18_P_Val"
        Lbl_Chn18_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn18_P_Val.TabIndex = 7
        Lbl_Chn18_P_Val.Text = "0.0 kW"
        Lbl_Chn18_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_I_Val
        '
        Lbl_Chn18_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn18_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn18_I_Val.Name = "Lbl_Chn18_I_Val"
        Lbl_Chn18_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn18_I_Val.TabIndex = 6
        Lbl_Chn18_I_Val.Text = "0.0 A"
        Lbl_Chn18_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_V_Val
        '
        Lbl_Chn18_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn18_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn18_V_Val.Name = "Lbl_Chn18_V_Val"
        Lbl_Chn18_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn18_V_Val.TabIndex = 5
        Lbl_Chn18_V_Val.Tag = ""
        Lbl_Chn18_V_Val.Text = "0.0 V"
        Lbl_Chn18_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label409
        '
        Label409.Dock = System.Windows.Forms.DockStyle.Fill
        Label409.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label409.Location = New System.Drawing.Point(260, 1)
        Label409.Name = "Label409"
        Label409.Size = New System.Drawing.Size(121, 33)
        Label409.TabIndex = 4
        Label409.Text = "Active Power (P)"
        Label409.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_I_Cap
        '
        Lbl_Chn18_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn18_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn18_I_Cap.Name = "Lbl_Chn18_I_Cap"
        Lbl_Chn18_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn18_I_Cap.TabIndex = 3
        Lbl_Chn18_I_Cap.Text = "I RMS"
        Lbl_Chn18_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_V_Cap
        '
        Lbl_Chn18_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn18_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn18_V_Cap.Name = "Lbl_Chn18_V_Cap"
        Lbl_Chn18_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn18_V_Cap.TabIndex = 2
        Lbl_Chn18_V_Cap.Text = "V-1"
        Lbl_Chn18_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label412
        '
        Label412.Dock = System.Windows.Forms.DockStyle.Fill
        Label412.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label412.Location = New System.Drawing.Point(388, 1)
        Label412.Name = "Label412"
        Label412.Size = New System.Drawing.Size(121, 33)
        Label412.TabIndex = 8
        Label412.Text = "Reactive Power (Q)"
        Label412.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label413
        '
        Label413.Dock = System.Windows.Forms.DockStyle.Fill
        Label413.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label413.Location = New System.Drawing.Point(516, 1)
        Label413.Name = "Label413"
        Label413.Size = New System.Drawing.Size(121, 33)
        Label413.TabIndex = 9
        Label413.Text = "Apparent Power (S)"
        Label413.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label414
        '
        Label414.Dock = System.Windows.Forms.DockStyle.Fill
        Label414.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label414.Location = New System.Drawing.Point(644, 1)
        Label414.Name = "Label414"
        Label414.Size = New System.Drawing.Size(121, 33)
        Label414.TabIndex = 10
        Label414.Text = "Power Factor (PF)"
        Label414.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label415
        '
        Label415.Dock = System.Windows.Forms.DockStyle.Fill
        Label415.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label415.Location = New System.Drawing.Point(772, 1)
        Label415.Name = "Label415"
        Label415.Size = New System.Drawing.Size(124, 33)
        Label415.TabIndex = 11
        Label415.Text = "Tangent (Tn)"
        Label415.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_Q_Val
        '
        Lbl_Chn18_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn18_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn18_Q_Val.Name = "Lbl_Chn18_Q_Val"
        Lbl_Chn18_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn18_Q_Val.TabIndex = 12
        Lbl_Chn18_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn18_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_S_Val
        '
        Lbl_Chn18_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn18_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn18_S_Val.Name = "Lbl_Chn18_S_Val"
        Lbl_Chn18_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn18_S_Val.TabIndex = 13
        Lbl_Chn18_S_Val.Text = "0.0 kVA"
        Lbl_Chn18_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_PF_Val
        '
        Lbl_Chn18_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn18_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn18_PF_Val.Name = "Lbl_Chn18_PF_Val"
        Lbl_Chn18_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn18_PF_Val.TabIndex = 14
        Lbl_Chn18_PF_Val.Text = "0.000"
        Lbl_Chn18_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn18_Tn_Val
        '
        Lbl_Chn18_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn18_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn18_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn18_Tn_Val.Name = "Lbl_Chn18_Tn_Val"
        Lbl_Chn18_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn18_Tn_Val.TabIndex = 15
        Lbl_Chn18_Tn_Val.Text = "0.0 %"
        Lbl_Chn18_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_18_1
        '
        Lbl_Channel_18_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_18_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_18_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_18_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_18_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_18_1.Name = "Lbl_Channel_18_1"
        Lbl_Channel_18_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_18_1.TabIndex = 27
        Lbl_Channel_18_1.Text = "Channel 18"
        Lbl_Channel_18_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel19
        '
        TabPg_Channel19.Controls.Add(TableLayoutPanel42)
        TabPg_Channel19.Controls.Add(Label429)
        TabPg_Channel19.Controls.Add(TableLayoutPanel43)
        TabPg_Channel19.Controls.Add(Lbl_Channel_19_1)
        TabPg_Channel19.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel19.Name = "TabPg_Channel19"
        TabPg_Channel19.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel19.TabIndex = 18
        TabPg_Channel19.Text = "Channel 19"
        TabPg_Channel19.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel42
        '
        TableLayoutPanel42.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel42.ColumnCount = 4
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel42.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel42.Controls.Add(Lbl_Chn19_Pi19_Val, 2, 1)
        TableLayoutPanel42.Controls.Add(Lbl_Chn19_dP_Val, 1, 1)
        TableLayoutPanel42.Controls.Add(Lbl_Chn19_dI_Val, 0, 1)
        TableLayoutPanel42.Controls.Add(Label424, 2, 0)
        TableLayoutPanel42.Controls.Add(Label425, 1, 0)
        TableLayoutPanel42.Controls.Add(Label426, 0, 0)
        TableLayoutPanel42.Controls.Add(Label427, 3, 0)
        TableLayoutPanel42.Controls.Add(Lbl_Chn19_Qc19_Val, 3, 1)
        TableLayoutPanel42.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel42.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel42.Name = "TableLayoutPanel42"
        TableLayoutPanel42.RowCount = 2
        TableLayoutPanel42.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel42.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel42.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel42.TabIndex = 29
        '
        'Lbl_Chn19_Pi19_Val
        '
        Lbl_Chn19_Pi19_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_Pi19_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn19_Pi19_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn19_Pi19_Val.Name = "Lbl_Chn19_Pi19_Val"
        Lbl_Chn19_Pi19_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn19_Pi19_Val.TabIndex = 7
        Lbl_Chn19_Pi19_Val.Text = "0.0 kWh"
        Lbl_Chn19_Pi19_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_dP_Val
        '
        Lbl_Chn19_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn19_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn19_dP_Val.Name = "Lbl_Chn19_dP_Val"
        Lbl_Chn19_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn19_dP_Val.TabIndex = 6
        Lbl_Chn19_dP_Val.Text = "0.0 kW"
        Lbl_Chn19_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_dI_Val
        '
        Lbl_Chn19_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn19_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn19_dI_Val.Name = "Lbl_Chn19_dI_Val"
        Lbl_Chn19_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn19_dI_Val.TabIndex = 5
        Lbl_Chn19_dI_Val.Tag = ""
        Lbl_Chn19_dI_Val.Text = "0.0 A"
        Lbl_Chn19_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label424
        '
        Label424.Dock = System.Windows.Forms.DockStyle.Fill
        Label424.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label424.Location = New System.Drawing.Point(452, 1)
        Label424.Name = "Label424"
        Label424.Size = New System.Drawing.Size(217, 33)
        Label424.TabIndex = 4
        Label424.Text = "Pi19"
        Label424.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label425
        '
        Label425.Dock = System.Windows.Forms.DockStyle.Fill
        Label425.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label425.Location = New System.Drawing.Point(228, 1)
        Label425.Name = "Label425"
        Label425.Size = New System.Drawing.Size(217, 33)
        Label425.TabIndex = 3
        Label425.Text = "dP"
        Label425.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label426
        '
        Label426.Dock = System.Windows.Forms.DockStyle.Fill
        Label426.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label426.Location = New System.Drawing.Point(4, 1)
        Label426.Name = "Label426"
        Label426.Size = New System.Drawing.Size(217, 33)
        Label426.TabIndex = 2
        Label426.Text = "dI"
        Label426.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label427
        '
        Label427.Dock = System.Windows.Forms.DockStyle.Fill
        Label427.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label427.Location = New System.Drawing.Point(676, 1)
        Label427.Name = "Label427"
        Label427.Size = New System.Drawing.Size(220, 33)
        Label427.TabIndex = 8
        Label427.Text = "Qc19"
        Label427.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_Qc19_Val
        '
        Lbl_Chn19_Qc19_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_Qc19_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn19_Qc19_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn19_Qc19_Val.Name = "Lbl_Chn19_Qc19_Val"
        Lbl_Chn19_Qc19_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn19_Qc19_Val.TabIndex = 9
        Lbl_Chn19_Qc19_Val.Text = "0.0 KVArh"
        Lbl_Chn19_Qc19_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label429
        '
        Label429.BackColor = System.Drawing.Color.LightSteelBlue
        Label429.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label429.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label429.Location = New System.Drawing.Point(19, 186)
        Label429.Margin = New System.Windows.Forms.Padding(3)
        Label429.Name = "Label429"
        Label429.Size = New System.Drawing.Size(900, 25)
        Label429.TabIndex = 28
        Label429.Text = "Channel 19"
        Label429.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel43
        '
        TableLayoutPanel43.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel43.ColumnCount = 7
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel43.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel43.Controls.Add(Lbl_Chn19_P_Val, 2, 1)
        TableLayoutPanel43.Controls.Add(Lbl_Chn19_I_Val, 1, 1)
        TableLayoutPanel43.Controls.Add(Lbl_Chn19_V_Val, 0, 1)
        TableLayoutPanel43.Controls.Add(Label433, 2, 0)
        TableLayoutPanel43.Controls.Add(Lbl_Chn19_I_Cap, 1, 0)
        TableLayoutPanel43.Controls.Add(Lbl_Chn19_V_Cap, 0, 0)
        TableLayoutPanel43.Controls.Add(Label436, 3, 0)
        TableLayoutPanel43.Controls.Add(Label437, 4, 0)
        TableLayoutPanel43.Controls.Add(Label438, 5, 0)
        TableLayoutPanel43.Controls.Add(Label439, 6, 0)
        TableLayoutPanel43.Controls.Add(Lbl_Chn19_Q_Val, 3, 1)
        TableLayoutPanel43.Controls.Add(Lbl_Chn19_S_Val, 4, 1)
        TableLayoutPanel43.Controls.Add(Lbl_Chn19_PF_Val, 5, 1)
        TableLayoutPanel43.Controls.Add(Lbl_Chn19_Tn_Val, 6, 1)
        TableLayoutPanel43.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel43.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel43.Name = "TableLayoutPanel43"
        TableLayoutPanel43.RowCount = 2
        TableLayoutPanel43.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))

    End Sub

End Class
End Namespace
