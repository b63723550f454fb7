Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()

        '
        'TableLayoutPanel34
        '
        TableLayoutPanel34.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50))
        TableLayoutPanel34.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50))
        TableLayoutPanel34.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel34.TabIndex = 25
        '
        'Lbl_Chn15_Pi15_Val
        '
        Lbl_Chn15_Pi15_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_Pi15_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn15_Pi15_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn15_Pi15_Val.Name = "Lbl_Chn15_Pi15_Val"
        Lbl_Chn15_Pi15_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn15_Pi15_Val.TabIndex = 7
        Lbl_Chn15_Pi15_Val.Text = "0.0 kWh"
        Lbl_Chn15_Pi15_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_dP_Val
        '
        Lbl_Chn15_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn15_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn15_dP_Val.Name = "Lbl_Chn15_dP_Val"
        Lbl_Chn15_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn15_dP_Val.TabIndex = 6
        Lbl_Chn15_dP_Val.Text = "0.0 kW"
        Lbl_Chn15_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_dI_Val
        '
        Lbl_Chn15_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn15_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn15_dI_Val.Name = "Lbl_Chn15_dI_Val"
        Lbl_Chn15_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn15_dI_Val.TabIndex = 5
        Lbl_Chn15_dI_Val.Tag = ""
        Lbl_Chn15_dI_Val.Text = "0.0 A"
        Lbl_Chn15_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label325
        '
        Label325.Dock = System.Windows.Forms.DockStyle.Fill
        Label325.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label325.Location = New System.Drawing.Point(452, 1)
        Label325.Name = "Label325"
        Label325.Size = New System.Drawing.Size(217, 33)
        Label325.TabIndex = 4
        Label325.Text = "Pi15"
        Label325.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label326
        '
        Label326.Dock = System.Windows.Forms.DockStyle.Fill
        Label326.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label326.Location = New System.Drawing.Point(228, 1)
        Label326.Name = "Label326"
        Label326.Size = New System.Drawing.Size(217, 33)
        Label326.TabIndex = 3
        Label326.Text = "dP"
        Label326.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label327
        '
        Label327.Dock = System.Windows.Forms.DockStyle.Fill
        Label327.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label327.Location = New System.Drawing.Point(4, 1)
        Label327.Name = "Label327"
        Label327.Size = New System.Drawing.Size(217, 33)
        Label327.TabIndex = 2
        Label327.Text = "dI"
        Label327.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label328
        '
        Label328.Dock = System.Windows.Forms.DockStyle.Fill
        Label328.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label328.Location = New System.Drawing.Point(676, 1)
        Label328.Name = "Label328"
        Label328.Size = New System.Drawing.Size(220, 33)
        Label328.TabIndex = 8
        Label328.Text = "Qc15"
        Label328.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_Qc15_Val
        '
        Lbl_Chn15_Qc15_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_Qc15_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn15_Qc15_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn15_Qc15_Val.Name = "Lbl_Chn15_Qc15_Val"
        Lbl_Chn15_Qc15_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn15_Qc15_Val.TabIndex = 9
        Lbl_Chn15_Qc15_Val.Text = "0.0 KVArh"
        Lbl_Chn15_Qc15_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label330
        '
        Label330.BackColor = System.Drawing.Color.LightSteelBlue
        Label330.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label330.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label330.Location = New System.Drawing.Point(19, 186)
        Label330.Margin = New System.Windows.Forms.Padding(3)
        Label330.Name = "Label330"
        Label330.Size = New System.Drawing.Size(900, 25)
        Label330.TabIndex = 24
        Label330.Text = "Channel 15"
        Label330.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel35
        '
        TableLayoutPanel35.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel35.ColumnCount = 7
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel35.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel35.Controls.Add(Me.Lbl_Chn15_P_Val, 2, 1)
        TableLayoutPanel35.Controls.Add(Me.Lbl_Chn15_I_Val, 1, 1)
        TableLayoutPanel35.Controls.Add(Me.Lbl_Chn15_V_Val, 0, 1)
        TableLayoutPanel35.Controls.Add(Me.Label334, 2, 0)
        TableLayoutPanel35.Controls.Add(Me.Lbl_Chn15_I_Cap, 1, 0)
        TableLayoutPanel35.Controls.Add(Me.Lbl_Chn15_V_Cap, 0, 0)
        TableLayoutPanel35.Controls.Add(Me.Label337, 3, 0)
        TableLayoutPanel35.Controls.Add(Me.Label338, 4, 0)
        TableLayoutPanel35.Controls.Add(Me.Label339, 5, 0)
        TableLayoutPanel35.Controls.Add(Me.Label340, 6, 0)
        TableLayoutPanel35.Controls.Add(Me.Lbl_Chn15_Q_Val, 3, 1)
        TableLayoutPanel35.Controls.Add(Me.Lbl_Chn15_S_Val, 4, 1)
        TableLayoutPanel35.Controls.Add(Me.Lbl_Chn15_PF_Val, 5, 1)
        TableLayoutPanel35.Controls.Add(Me.Lbl_Chn15_Tn_Val, 6, 1)
        TableLayoutPanel35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel35.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel35.Name = "TableLayoutPanel35"
        TableLayoutPanel35.RowCount = 2
        TableLayoutPanel35.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel35.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel35.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel35.TabIndex = 22
        '
        'Lbl_Chn15_P_Val
        '
        Lbl_Chn15_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn15_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn15_P_Val.Name = "Lbl_Chn15_P_Val"
        Lbl_Chn15_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn15_P_Val.TabIndex = 7
        Lbl_Chn15_P_Val.Text = "0.0 kW"
        Lbl_Chn15_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_I_Val
        '
        Lbl_Chn15_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn15_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn15_I_Val.Name = "Lbl_Chn15_I_Val"
        Lbl_Chn15_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn15_I_Val.TabIndex = 6
        Lbl_Chn15_I_Val.Text = "0.0 A"
        Lbl_Chn15_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_V_Val
        '
        Lbl_Chn15_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn15_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn15_V_Val.Name = "Lbl_Chn15_V_Val"
        Lbl_Chn15_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn15_V_Val.TabIndex = 5
        Lbl_Chn15_V_Val.Tag = ""
        Lbl_Chn15_V_Val.Text = "0.0 V"
        Lbl_Chn15_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label334
        '
        Label334.Dock = System.Windows.Forms.DockStyle.Fill
        Label334.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label334.Location = New System.Drawing.Point(260, 1)
        Label334.Name = "Label334"
        Label334.Size = New System.Drawing.Size(121, 33)
        Label334.TabIndex = 4
        Label334.Text = "Active Power (P)"
        Label334.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_I_Cap
        '
        Lbl_Chn15_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn15_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn15_I_Cap.Name = "Lbl_Chn15_I_Cap"
        Lbl_Chn15_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn15_I_Cap.TabIndex = 3
        Lbl_Chn15_I_Cap.Text = "I RMS"
        Lbl_Chn15_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_V_Cap
        '
        Lbl_Chn15_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn15_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn15_V_Cap.Name = "Lbl_Chn15_V_Cap"
        Lbl_Chn15_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn15_V_Cap.TabIndex = 2
        Lbl_Chn15_V_Cap.Text = "V-1"
        Lbl_Chn15_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label337
        '
        Label337.Dock = System.Windows.Forms.DockStyle.Fill
        Label337.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label337.Location = New System.Drawing.Point(388, 1)
        Label337.Name = "Label337"
        Label337.Size = New System.Drawing.Size(121, 33)
        Label337.TabIndex = 8
        Label337.Text = "Reactive Power (Q)"
        Label337.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label338
        '
        Label338.Dock = System.Windows.Forms.DockStyle.Fill
        Label338.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label338.Location = New System.Drawing.Point(516, 1)
        Label338.Name = "Label338"
        Label338.Size = New System.Drawing.Size(121, 33)
        Label338.TabIndex = 9
        Label338.Text = "Apparent Power (S)"
        Label338.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label339
        '
        Label339.Dock = System.Windows.Forms.DockStyle.Fill
        Label339.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label339.Location = New System.Drawing.Point(644, 1)
        Label339.Name = "Label339"
        Label339.Size = New System.Drawing.Size(121, 33)
        Label339.TabIndex = 10
        Label339.Text = "Power Factor (PF)"
        Label339.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label340
        '
        Label340.Dock = System.Windows.Forms.DockStyle.Fill
        Label340.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label340.Location = New System.Drawing.Point(772, 1)
        Label340.Name = "Label340"
        Label340.Size = New System.Drawing.Size(124, 33)
        Label340.TabIndex = 11
        Label340.Text = "Tangent (Tn)"
        Label340.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_Q_Val
        '
        Lbl_Chn15_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn15_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn15_Q_Val.Name = "Lbl_Chn15_Q_Val"
        Lbl_Chn15_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn15_Q_Val.TabIndex = 12
        Lbl_Chn15_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn15_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_S_Val
        '
        Lbl_Chn15_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn15_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn15_S_Val.Name = "Lbl_Chn15_S_Val"
        Lbl_Chn15_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn15_S_Val.TabIndex = 13
        Lbl_Chn15_S_Val.Text = "0.0 kVA"
        Lbl_Chn15_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_PF_Val
        '
        Lbl_Chn15_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn15_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn15_PF_Val.Name = "Lbl_Chn15_PF_Val"
        Lbl_Chn15_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn15_PF_Val.TabIndex = 14
        Lbl_Chn15_PF_Val.Text = "0.000"
        Lbl_Chn15_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn15_Tn_Val
        '
        Lbl_Chn15_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn15_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn15_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn15_Tn_Val.Name = "Lbl_Chn15_Tn_Val"
        Lbl_Chn15_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn15_Tn_Val.TabIndex = 15
        Lbl_Chn15_Tn_Val.Text = "0.0 %"
        Lbl_Chn15_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_15_1
        '
        Lbl_Channel_15_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_15_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_15_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_15_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_15_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_15_1.Name = "Lbl_Channel_15_1"
        Lbl_Channel_15_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_15_1.TabIndex = 23
        Lbl_Channel_15_1.Text = "Channel 15"
        Lbl_Channel_15_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel16
        '
        TabPg_Channel16.Controls.Add(Me.TableLayoutPanel36)
        TabPg_Channel16.Controls.Add(Me.Label357)
        TabPg_Channel16.Controls.Add(Me.TableLayoutPanel37)
        TabPg_Channel16.Controls.Add(Me.Lbl_Channel_16_1)
        TabPg_Channel16.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel16.Name = "TabPg_Channel16"
        TabPg_Channel16.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel16.TabIndex = 15
        TabPg_Channel16.Text = "Channel 16"
        TabPg_Channel16.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel36
        '
        TableLayoutPanel36.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel36.ColumnCount = 4
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel36.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel36.Controls.Add(Me.Lbl_Chn16_Pi16_Val, 2, 1)
        TableLayoutPanel36.Controls.Add(Me.Lbl_Chn16_dP_Val, 1, 1)
        TableLayoutPanel36.Controls.Add(Me.Lbl_Chn16_dI_Val, 0, 1)
        TableLayoutPanel36.Controls.Add(Me.Label352, 2, 0)
        TableLayoutPanel36.Controls.Add(Me.Label353, 1, 0)
        TableLayoutPanel36.Controls.Add(Me.Label354, 0, 0)
        TableLayoutPanel36.Controls.Add(Me.Label355, 3, 0)
        TableLayoutPanel36.Controls.Add(Me.Lbl_Chn16_Qc16_Val, 3, 1)
        TableLayoutPanel36.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel36.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel36.Name = "TableLayoutPanel36"
        TableLayoutPanel36.RowCount = 2
        TableLayoutPanel36.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel36.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel36.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel36.TabIndex = 25
        '
        'Lbl_Chn16_Pi16_Val
        '
        Lbl_Chn16_Pi16_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_Pi16_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn16_Pi16_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn16_Pi16_Val.Name = "Lbl_Chn16_Pi16_Val"
        Lbl_Chn16_Pi16_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn16_Pi16_Val.TabIndex = 7
        Lbl_Chn16_Pi16_Val.Text = "0.0 kWh"
        Lbl_Chn16_Pi16_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_dP_Val
        '
        Lbl_Chn16_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn16_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn16_dP_Val.Name = "Lbl_Chn16_dP_Val"
        Lbl_Chn16_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn16_dP_Val.TabIndex = 6
        Lbl_Chn16_dP_Val.Text = "0.0 kW"
        Lbl_Chn16_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_dI_Val
        '
        Lbl_Chn16_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn16_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn16_dI_Val.Name = "Lbl_Chn16_dI_Val"
        Lbl_Chn16_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn16_dI_Val.TabIndex = 5
        Lbl_Chn16_dI_Val.Tag = ""
        Lbl_Chn16_dI_Val.Text = "0.0 A"
        Lbl_Chn16_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label352
        '
        Label352.Dock = System.Windows.Forms.DockStyle.Fill
        Label352.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label352.Location = New System.Drawing.Point(452, 1)
        Label352.Name = "Label352"
        Label352.Size = New System.Drawing.Size(217, 33)
        Label352.TabIndex = 4
        Label352.Text = "Pi16"
        Label352.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label353
        '
        Label353.Dock = System.Windows.Forms.DockStyle.Fill
        Label353.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label353.Location = New System.Drawing.Point(228, 1)
        Label353.Name = "Label353"
        Label353.Size = New System.Drawing.Size(217, 33)
        Label353.TabIndex = 3
        Label353.Text = "dP"
        Label353.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label354
        '
        Label354.Dock = System.Windows.Forms.DockStyle.Fill
        Label354.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label354.Location = New System.Drawing.Point(4, 1)
        Label354.Name = "Label354"
        Label354.Size = New System.Drawing.Size(217, 33)
        Label354.TabIndex = 2
        Label354.Text = "dI"
        Label354.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label355
        '
        Label355.Dock = System.Windows.Forms.DockStyle.Fill
        Label355.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label355.Location = New System.Drawing.Point(676, 1)
        Label355.Name = "Label355"
        Label355.Size = New System.Drawing.Size(220, 33)
        Label355.TabIndex = 8
        Label355.Text = "Qc16"
        Label355.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_Qc16_Val
        '
        Lbl_Chn16_Qc16_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_Qc16_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn16_Qc16_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn16_Qc16_Val.Name = "Lbl_Chn16_Qc16_Val"
        Lbl_Chn16_Qc16_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn16_Qc16_Val.TabIndex = 9
        Lbl_Chn16_Qc16_Val.Text = "0.0 KVArh"
        Lbl_Chn16_Qc16_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label357
        '
        Label357.BackColor = System.Drawing.Color.LightSteelBlue
        Label357.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label357.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label357.Location = New System.Drawing.Point(19, 186)
        Label357.Margin = New System.Windows.Forms.Padding(3)
        Label357.Name = "Label357"
        Label357.Size = New System.Drawing.Size(900, 25)
        Label357.TabIndex = 24
        Label357.Text = "Channel 16"
        Label357.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel37
        '
        TableLayoutPanel37.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel37.ColumnCount = 7
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel37.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel37.Controls.Add(Me.Lbl_Chn16_P_Val, 2, 1)
        TableLayoutPanel37.Controls.Add(Me.Lbl_Chn16_I_Val, 1, 1)
        TableLayoutPanel37.Controls.Add(Me.Lbl_Chn16_V_Val, 0, 1)
        TableLayoutPanel37.Controls.Add(Me.Label361, 2, 0)
        TableLayoutPanel37.Controls.Add(Me.Lbl_Chn16_I_Cap, 1, 0)
        TableLayoutPanel37.Controls.Add(Me.Lbl_Chn16_V_Cap, 0, 0)
        TableLayoutPanel37.Controls.Add(Me.Label364, 3, 0)
        TableLayoutPanel37.Controls.Add(Me.Label365, 4, 0)
        TableLayoutPanel37.Controls.Add(Me.Label366, 5, 0)
        TableLayoutPanel37.Controls.Add(Me.Label367, 6, 0)
        TableLayoutPanel37.Controls.Add(Me.Lbl_Chn16_Q_Val, 3, 1)
        TableLayoutPanel37.Controls.Add(Me.Lbl_Chn16_S_Val, 4, 1)
        TableLayoutPanel37.Controls.Add(Me.Lbl_Chn16_PF_Val, 5, 1)
        TableLayoutPanel37.Controls.Add(Me.Lbl_Chn16_Tn_Val, 6, 1)
        TableLayoutPanel37.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel37.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel37.Name = "TableLayoutPanel37"
        TableLayoutPanel37.RowCount = 2
        TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel37.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel37.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel37.TabIndex = 22
        '
        'Lbl_Chn16_P_Val
        '
        Lbl_Chn16_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn16_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn16_P_Val.Name = "Lbl_Chn16_P_Val"
        Lbl_Chn16_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn16_P_Val.TabIndex = 7
        Lbl_Chn16_P_Val.Text = "0.0 kW"
        Lbl_Chn16_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_I_Val
        '
        Lbl_Chn16_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn16_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn16_I_Val.Name = "Lbl_Chn16_I_Val"
        Lbl_Chn16_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn16_I_Val.TabIndex = 6
        Lbl_Chn16_I_Val.Text = "0.0 A"
        Lbl_Chn16_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_V_Val
        '
        Lbl_Chn16_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn16_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn16_V_Val.Name = "Lbl_Chn16_V_Val"
        Lbl_Chn16_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn16_V_Val.TabIndex = 5
        Lbl_Chn16_V_Val.Tag = ""
        Lbl_Chn16_V_Val.Text = "0.0 V"
        Lbl_Chn16_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label361
        '
        Label361.Dock = System.Windows.Forms.DockStyle.Fill
        Label361.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label361.Location = New System.Drawing.Point(260, 1)
        Label361.Name = "Label361"
        Label361.Size = New System.Drawing.Size(121, 33)
        Label361.TabIndex = 4
        Label361.Text = "Active Power (P)"
        Label361.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_I_Cap
        '
        Lbl_Chn16_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn16_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn16_I_Cap.Name = "Lbl_Chn16_I_Cap"
        Lbl_Chn16_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn16_I_Cap.TabIndex = 3
        Lbl_Chn16_I_Cap.Text = "I RMS"
        Lbl_Chn16_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_V_Cap
        '
        Lbl_Chn16_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn16_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn16_V_Cap.Name = "Lbl_Chn16_V_Cap"
        Lbl_Chn16_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn16_V_Cap.TabIndex = 2
        Lbl_Chn16_V_Cap.Text = "V-1"
        Lbl_Chn16_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label364
        '
        Label364.Dock = System.Windows.Forms.DockStyle.Fill
        Label364.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label364.Location = New System.Drawing.Point(388, 1)
        Label364.Name = "Label364"
        Label364.Size = New System.Drawing.Size(121, 33)
        Label364.TabIndex = 8
        Label364.Text = "Reactive Power (Q)"
        Label364.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label365
        '
        Label365.Dock = System.Windows.Forms.DockStyle.Fill
        Label365.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label365.Location = New System.Drawing.Point(516, 1)
        Label365.Name = "Label365"
        Label365.Size = New System.Drawing.Size(121, 33)
        Label365.TabIndex = 9
        Label365.Text = "Apparent Power (S)"
        Label365.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label366
        '
        Label366.Dock = System.Windows.Forms.DockStyle.Fill
        Label366.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label366.Location = New System.Drawing.Point(644, 1)
        Label366.Name = "Label366"
        Label366.Size = New System.Drawing.Size(121, 33)
        Label366.TabIndex = 10
        Label366.Text = "Power Factor (PF)"
        Label366.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label367
        '
        Label367.Dock = System.Windows.Forms.DockStyle.Fill
        Label367.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label367.Location = New System.Drawing.Point(772, 1)
        Label367.Name = "Label367"
        Label367.Size = New System.Drawing.Size(124, 33)
        Label367.TabIndex = 11
        Label367.Text = "Tangent (Tn)"
        Label367.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_Q_Val
        '
        Lbl_Chn16_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn16_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn16_Q_Val.Name = "Lbl_Chn16_Q_Val"
        Lbl_Chn16_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn16_Q_Val.TabIndex = 12
        Lbl_Chn16_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn16_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_S_Val
        '
        Lbl_Chn16_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn16_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn16_S_Val.Name = "Lbl_Chn16_S_Val"
        Lbl_Chn16_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn16_S_Val.TabIndex = 13
        Lbl_Chn16_S_Val.Text = "0.0 kVA"
        Lbl_Chn16_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_PF_Val
        '
        Lbl_Chn16_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn16_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn16_PF_Val.Name = "Lbl_Chn16_PF_Val"
        Lbl_Chn16_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn16_PF_Val.TabIndex = 14
        Lbl_Chn16_PF_Val.Text = "0.000"
        Lbl_Chn16_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn16_Tn_Val
        '
        Lbl_Chn16_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn16_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn16_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn16_Tn_Val.Name = "Lbl_Chn16_Tn_Val"
        Lbl_Chn16_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn16_Tn_Val.TabIndex = 15
        Lbl_Chn16_Tn_Val.Text = "0.0 %"
        Lbl_Chn16_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_16_1
        '
        Lbl_Channel_16_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_16_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_16_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_16_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_16_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_16_1.Name = "Lbl_Channel_16_1"
        Lbl_Channel_16_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_16_1.TabIndex = 23
        Lbl_Channel_16_1.Text = "Channel 16"
        Lbl_Channel_16_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel17
        '
        TabPg_Channel17.Controls.Add(Me.TableLayoutPanel38)
        TabPg_Channel17.Controls.Add(Me.Label381)
        TabPg_Channel17.Controls.Add(Me.TableLayoutPanel39)
        TabPg_Channel17.Controls.Add(Me.Lbl_Channel_17_1)
        TabPg_Channel17.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel17.Name = "TabPg_Channel17"
        TabPg_Channel17.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel17.TabIndex = 16
        TabPg_Channel17.Text = "Channel 17"
        TabPg_Channel17.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel38
        '
        TableLayoutPanel38.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel38.ColumnCount = 4
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel38.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel38.Controls.Add(Me.Lbl_Chn17_Pi17_Val, 2, 1)
        TableLayoutPanel38.Controls.Add(Me.Lbl_Chn17_dP_Val, 1, 1)
        TableLayoutPanel38.Controls.Add(Me.Lbl_Chn17_dI_Val, 0, 1)
        TableLayoutPanel38.Controls.Add(Me.Label376, 2, 0)
        TableLayoutPanel38.Controls.Add(Me.Label377, 1, 0)
        TableLayoutPanel38.Controls.Add(Me.Label378, 0, 0)
        TableLayoutPanel38.Controls.Add(Me.Label379, 3, 0)
        TableLayoutPanel38.Controls.Add(Me.Lbl_Chn17_Qc17_Val, 3, 1)
        TableLayoutPanel38.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel38.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel38.Name = "TableLayoutPanel38"
        TableLayoutPanel38.RowCount = 2
        TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel38.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel38.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel38.TabIndex = 25
        '
        'Lbl_Chn17_Pi17_Val
        '
        Lbl_Chn17_Pi17_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_Pi17_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn17_Pi17_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn17_Pi17_Val.Name = "Lbl_Chn17_Pi17_Val"
        Lbl_Chn17_Pi17_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn17_Pi17_Val.TabIndex = 7
        Lbl_Chn17_Pi17_Val.Text = "0.0 kWh"
        Lbl_Chn17_Pi17_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn17_dP_Val
        '
        Lbl_Chn17_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn17_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn17_dP_Val.Name = "Lbl_Chn17_dP_Val"
        Lbl_Chn17_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn17_dP_Val.TabIndex = 6
        Lbl_Chn17_dP_Val.Text = "0.0 kW"
        Lbl_Chn17_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn17_dI_Val
        '
        Lbl_Chn17_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn17_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn17_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn17_dI_Val.Name = "Lbl_Chn17_dI_Val"
        Lbl_Chn17_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn17_dI_Val.TabIndex = 5
        Lbl_Chn17_dI_Val.Tag = ""
        Lbl_Chn17_dI_Val.Text = "0.0 A"
        Lbl_Chn17_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label376
        '
        Label376.Dock = System.Windows.Forms.DockStyle.Fill
        Label376.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label376.Location = New System.Drawing.Point(452, 1)
        Label376.Name = "Label376"
        Label376.Size = New System.Drawing.Size(217, 33)
        Label376.TabIndex = 4
        Label376.Text = "Pi17"
        Label376.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label377
        '
        Label377.Dock = System.Windows.Forms.DockStyle.Fill
        Label377.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label377.Location = New System.Drawing.Point(228, 1)
        Label377.Name = "Label377"
        Label377.Size = New System.Drawing.Size(217, 33)
        Label377.TabIndex = 3
        Label377.Text = "dP"
        Label377.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label378
        '
        Label378.Dock = System.Windows.Forms.DockStyle.Fill
        Label378.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label378.Location = New System.Drawing.Point(4, 1)
        Label378.Name = "Label378"
        Label378.Size = New System.Drawing.Size(217, 33)
        Label378.TabIndex = 2
        Label378.Text = "dI"
        Label378.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label379
        '
        Label379.Dock = System.Windows.Forms.DockStyle.Fill
        Label379.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label379.Location = New System.Drawing.Point(676, 1)
        Label379.Name = "Label379"
        Label379.Size = New System.Drawing.Size(220, 33)
        Label379.TabIndex = 8
    End Sub

End Class
End Namespace
