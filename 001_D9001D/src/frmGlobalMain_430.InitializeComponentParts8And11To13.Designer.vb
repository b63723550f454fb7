Namespace D9001D
'2015-02-06 Partial class file so Visual Designer works.
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        '
        'Lbl_Chn12_Tn_Val
        '
        Lbl_Chn12_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn12_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn12_Tn_Val.Name = "Lbl_Chn12_Tn_Val"
        Lbl_Chn12_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn12_Tn_Val.TabIndex = 15
        Lbl_Chn12_Tn_Val.Text = "0.0 %"
        Lbl_Chn12_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_12_1
        '
        Lbl_Channel_12_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_12_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_12_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_12_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_12_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_12_1.Name = "Lbl_Channel_12_1"
        Lbl_Channel_12_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_12_1.TabIndex = 23
        Lbl_Channel_12_1.Text = "Channel 12"
        Lbl_Channel_12_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel13
        '
        TabPg_Channel13.Controls.Add(Me.TableLayoutPanel30)
        TabPg_Channel13.Controls.Add(Me.Label282)
        TabPg_Channel13.Controls.Add(Me.TableLayoutPanel31)
        TabPg_Channel13.Controls.Add(Me.Lbl_Channel_13_1)
        TabPg_Channel13.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel13.Name = "TabPg_Channel13"
        TabPg_Channel13.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel13.TabIndex = 12
        TabPg_Channel13.Text = "Channel 13"
        TabPg_Channel13.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel30
        '
        TableLayoutPanel30.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel30.ColumnCount = 4
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel30.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel30.Controls.Add(Me.Lbl_Chn13_Pi13_Val, 2, 1)
        TableLayoutPanel30.Controls.Add(Me.Lbl_Chn13_dP_Val, 1, 1)
        TableLayoutPanel30.Controls.Add(Me.Lbl_Chn13_dI_Val, 0, 1)
        TableLayoutPanel30.Controls.Add(Me.Label277, 2, 0)
        TableLayoutPanel30.Controls.Add(Me.Label278, 1, 0)
        TableLayoutPanel30.Controls.Add(Me.Label279, 0, 0)
        TableLayoutPanel30.Controls.Add(Me.Label280, 3, 0)
        TableLayoutPanel30.Controls.Add(Me.Lbl_Chn13_Qc13_Val, 3, 1)
        TableLayoutPanel30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel30.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel30.Name = "TableLayoutPanel30"
        TableLayoutPanel30.RowCount = 2
        TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel30.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel30.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel30.TabIndex = 25
        '
        'Lbl_Chn13_Pi13_Val
        '
        Lbl_Chn13_Pi13_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_Pi13_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn13_Pi13_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn13_Pi13_Val.Name = "Lbl_Chn13_Pi13_Val"
        Lbl_Chn13_Pi13_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn13_Pi13_Val.TabIndex = 7
        Lbl_Chn13_Pi13_Val.Text = "0.0 kWh"
        Lbl_Chn13_Pi13_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_dP_Val
        '
        Lbl_Chn13_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn13_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn13_dP_Val.Name = "Lbl_Chn13_dP_Val"
        Lbl_Chn13_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn13_dP_Val.TabIndex = 6
        Lbl_Chn13_dP_Val.Text = "0.0 kW"
        Lbl_Chn13_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_dI_Val
        '
        Lbl_Chn13_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn13_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn13_dI_Val.Name = "Lbl_Chn13_dI_Val"
        Lbl_Chn13_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn13_dI_Val.TabIndex = 5
        Lbl_Chn13_dI_Val.Tag = ""
        Lbl_Chn13_dI_Val.Text = "0.0 A"
        Lbl_Chn13_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label277
        '
        Label277.Dock = System.Windows.Forms.DockStyle.Fill
        Label277.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label277.Location = New System.Drawing.Point(452, 1)
        Label277.Name = "Label277"
        Label277.Size = New System.Drawing.Size(217, 33)
        Label277.TabIndex = 4
        Label277.Text = "Pi13"
        Label277.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label278
        '
        Label278.Dock = System.Windows.Forms.DockStyle.Fill
        Label278.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label278.Location = New System.Drawing.Point(228, 1)
        Label278.Name = "Label278"
        Label278.Size = New System.Drawing.Size(217, 33)
        Label278.TabIndex = 3
        Label278.Text = "dP"
        Label278.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label279
        '
        Label279.Dock = System.Windows.Forms.DockStyle.Fill
        Label279.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label279.Location = New System.Drawing.Point(4, 1)
        Label279.Name = "Label279"
        Label279.Size = New System.Drawing.Size(217, 33)
        Label279.TabIndex = 2
        Label279.Text = "dI"
        Label279.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label280
        '
        Label280.Dock = System.Windows.Forms.DockStyle.Fill
        Label280.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label280.Location = New System.Drawing.Point(676, 1)
        Label280.Name = "Label280"
        Label280.Size = New System.Drawing.Size(220, 33)
        Label280.TabIndex = 8
        Label280.Text = "Qc13"
        Label280.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_Qc13_Val
        '
        Lbl_Chn13_Qc13_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_Qc13_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn13_Qc13_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn13_Qc13_Val.Name = "Lbl_Chn13_Qc13_Val"
        Lbl_Chn13_Qc13_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn13_Qc13_Val.TabIndex = 9
        Lbl_Chn13_Qc13_Val.Text = "0.0 KVArh"
        Lbl_Chn13_Qc13_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label282
        '
        Label282.BackColor = System.Drawing.Color.LightSteelBlue
        Label282.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label282.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label282.Location = New System.Drawing.Point(19, 186)
        Label282.Margin = New System.Windows.Forms.Padding(3)
        Label282.Name = "Label282"
        Label282.Size = New System.Drawing.Size(900, 25)
        Label282.TabIndex = 24
        Label282.Text = "Channel 13"
        Label282.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel31
        '
        TableLayoutPanel31.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel31.ColumnCount = 7
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel31.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel31.Controls.Add(Me.Lbl_Chn13_P_Val, 2, 1)
        TableLayoutPanel31.Controls.Add(Me.Lbl_Chn13_I_Val, 1, 1)
        TableLayoutPanel31.Controls.Add(Me.Lbl_Chn13_V_Val, 0, 1)
        TableLayoutPanel31.Controls.Add(Me.Label286, 2, 0)
        TableLayoutPanel31.Controls.Add(Me.Lbl_Chn13_I_Cap, 1, 0)
        TableLayoutPanel31.Controls.Add(Me.Lbl_Chn13_V_Cap, 0, 0)
        TableLayoutPanel31.Controls.Add(Me.Label289, 3, 0)
        TableLayoutPanel31.Controls.Add(Me.Label290, 4, 0)
        TableLayoutPanel31.Controls.Add(Me.Label291, 5, 0)
        TableLayoutPanel31.Controls.Add(Me.Label292, 6, 0)
        TableLayoutPanel31.Controls.Add(Me.Lbl_Chn13_Q_Val, 3, 1)
        TableLayoutPanel31.Controls.Add(Me.Lbl_Chn13_S_Val, 4, 1)
        TableLayoutPanel31.Controls.Add(Me.Lbl_Chn13_PF_Val, 5, 1)
        TableLayoutPanel31.Controls.Add(Me.Lbl_Chn13_Tn_Val, 6, 1)
        TableLayoutPanel31.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel31.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel31.Name = "TableLayoutPanel31"
        TableLayoutPanel31.RowCount = 2
        TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel31.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel31.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel31.TabIndex = 22
        '
        'Lbl_Chn13_P_Val
        '
        Lbl_Chn13_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn13_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn13_P_Val.Name = "Lbl_Chn13_P_Val"
        Lbl_Chn13_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn13_P_Val.TabIndex = 7
        Lbl_Chn13_P_Val.Text = "0.0 kW"
        Lbl_Chn13_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_I_Val
        '
        Lbl_Chn13_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn13_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn13_I_Val.Name = "Lbl_Chn13_I_Val"
        Lbl_Chn13_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn13_I_Val.TabIndex = 6
        Lbl_Chn13_I_Val.Text = "0.0 A"
        Lbl_Chn13_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_V_Val
        '
        Lbl_Chn13_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn13_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn13_V_Val.Name = "Lbl_Chn13_V_Val"
        Lbl_Chn13_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn13_V_Val.TabIndex = 5
        Lbl_Chn13_V_Val.Tag = ""
        Lbl_Chn13_V_Val.Text = "0.0 V"
        Lbl_Chn13_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label286
        '
        Label286.Dock = System.Windows.Forms.DockStyle.Fill
        Label286.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label286.Location = New System.Drawing.Point(260, 1)
        Label286.Name = "Label286"
        Label286.Size = New System.Drawing.Size(121, 33)
        Label286.TabIndex = 4
        Label286.Text = "Active Power (P)"
        Label286.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_I_Cap
        '
        Lbl_Chn13_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn13_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn13_I_Cap.Name = "Lbl_Chn13_I_Cap"
        Lbl_Chn13_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn13_I_Cap.TabIndex = 3
        Lbl_Chn13_I_Cap.Text = "I RMS"
        Lbl_Chn13_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_V_Cap
        '
        Lbl_Chn13_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn13_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn13_V_Cap.Name = "Lbl_Chn13_V_Cap"
        Lbl_Chn13_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn13_V_Cap.TabIndex = 2
        Lbl_Chn13_V_Cap.Text = "V-1"
        Lbl_Chn13_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label289
        '
        Label289.Dock = System.Windows.Forms.DockStyle.Fill
        Label289.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label289.Location = New System.Drawing.Point(388, 1)
        Label289.Name = "Label289"
        Label289.Size = New System.Drawing.Size(121, 33)
        Label289.TabIndex = 8
        Label289.Text = "Reactive Power (Q)"
        Label289.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label290
        '
        Label290.Dock = System.Windows.Forms.DockStyle.Fill
        Label290.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label290.Location = New System.Drawing.Point(516, 1)
        Label290.Name = "Label290"
        Label290.Size = New System.Drawing.Size(121, 33)
        Label290.TabIndex = 9
        Label290.Text = "Apparent Power (S)"
        Label290.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label291
        '
        Label291.Dock = System.Windows.Forms.DockStyle.Fill
        Label291.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label291.Location = New System.Drawing.Point(644, 1)
        Label291.Name = "Label291"
        Label291.Size = New System.Drawing.Size(121, 33)
        Label291.TabIndex = 10
        Label291.Text = "Power Factor (PF)"
        Label291.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label292
        '
        Label292.Dock = System.Windows.Forms.DockStyle.Fill
        Label292.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label292.Location = New System.Drawing.Point(772, 1)
        Label292.Name = "Label292"
        Label292.Size = New System.Drawing.Size(124, 33)
        Label292.TabIndex = 11
        Label292.Text = "Tangent (Tn)"
        Label292.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_Q_Val
        '
        Lbl_Chn13_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn13_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn13_Q_Val.Name = "Lbl_Chn13_Q_Val"
        Lbl_Chn13_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn13_Q_Val.TabIndex = 12
        Lbl_Chn13_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn13_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_S_Val
        '
        Lbl_Chn13_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn13_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn13_S_Val.Name = "Lbl_Chn13_S_Val"
        Lbl_Chn13_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn13_S_Val.TabIndex = 13
        Lbl_Chn13_S_Val.Text = "0.0 kVA"
        Lbl_Chn13_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_PF_Val
        '
        Lbl_Chn13_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn13_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn13_PF_Val.Name = "Lbl_Chn13_PF_Val"
        Lbl_Chn13_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn13_PF_Val.TabIndex = 14
        Lbl_Chn13_PF_Val.Text = "0.000"
        Lbl_Chn13_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn13_Tn_Val
        '
        Lbl_Chn13_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn13_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn13_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn13_Tn_Val.Name = "Lbl_Chn13_Tn_Val"
        Lbl_Chn13_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn13_Tn_Val.TabIndex = 15
        Lbl_Chn13_Tn_Val.Text = "0.0 %"
        Lbl_Chn13_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_13_1
        '
        Lbl_Channel_13_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_13_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_13_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_13_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_13_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_13_1.Name = "Lbl_Channel_13_1"
        Lbl_Channel_13_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_13_1.TabIndex = 23
        Lbl_Channel_13_1.Text = "Channel 13"
        Lbl_Channel_13_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel14
        '
        TabPg_Channel14.Controls.Add(Me.TableLayoutPanel32)
        TabPg_Channel14.Controls.Add(Me.Label306)
        TabPg_Channel14.Controls.Add(Me.TableLayoutPanel33)
        TabPg_Channel14.Controls.Add(Me.Lbl_Channel_14_1)
        TabPg_Channel14.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel14.Name = "TabPg_Channel14"
        TabPg_Channel14.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel14.TabIndex = 13
        TabPg_Channel14.Text = "Channel 14"
        TabPg_Channel14.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel32
        '
        TableLayoutPanel32.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel32.ColumnCount = 4
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel32.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel32.Controls.Add(Me.Lbl_Chn14_Pi14_Val, 2, 1)
        TableLayoutPanel32.Controls.Add(Me.Lbl_Chn14_dP_Val, 1, 1)
        TableLayoutPanel32.Controls.Add(Me.Lbl_Chn14_dI_Val, 0, 1)
        TableLayoutPanel32.Controls.Add(Me.Label301, 2, 0)
        TableLayoutPanel32.Controls.Add(Me.Label302, 1, 0)
        TableLayoutPanel32.Controls.Add(Me.Label303, 0, 0)
        TableLayoutPanel32.Controls.Add(Me.Label304, 3, 0)
        TableLayoutPanel32.Controls.Add(Me.Lbl_Chn14_Qc14_Val, 3, 1)
        TableLayoutPanel32.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel32.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel32.Name = "TableLayoutPanel32"
        TableLayoutPanel32.RowCount = 2
        TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel32.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel32.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel32.TabIndex = 25
        '
        'Lbl_Chn14_Pi14_Val
        '
        Lbl_Chn14_Pi14_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_Pi14_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn14_Pi14_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn14_Pi14_Val.Name = "Lbl_Chn14_Pi14_Val"
        Lbl_Chn14_Pi14_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn14_Pi14_Val.TabIndex = 7
        Lbl_Chn14_Pi14_Val.Text = "0.0 kWh"
        Lbl_Chn14_Pi14_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_dP_Val
        '
        Lbl_Chn14_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn14_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn14_dP_Val.Name = "Lbl_Chn14_dP_Val"
        Lbl_Chn14_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn14_dP_Val.TabIndex = 6
        Lbl_Chn14_dP_Val.Text = "0.0 kW"
        Lbl_Chn14_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_dI_Val
        '
        Lbl_Chn14_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn14_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn14_dI_Val.Name = "Lbl_Chn14_dI_Val"
        Lbl_Chn14_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn14_dI_Val.TabIndex = 5
        Lbl_Chn14_dI_Val.Tag = ""
        Lbl_Chn14_dI_Val.Text = "0.0 A"
        Lbl_Chn14_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label301
        '
        Label301.Dock = System.Windows.Forms.DockStyle.Fill
        Label301.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label301.Location = New System.Drawing.Point(452, 1)
        Label301.Name = "Label301"
        Label301.Size = New System.Drawing.Size(217, 33)
        Label301.TabIndex = 4
        Label301.Text = "Pi14"
        Label301.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label302
        '
        Label302.Dock = System.Windows.Forms.DockStyle.Fill
        Label302.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label302.Location = New System.Drawing.Point(228, 1)
        Label302.Name = "Label302"
        Label302.Size = New System.Drawing.Size(217, 33)
        Label302.TabIndex = 3
        Label302.Text = "dP"
        Label302.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label303
        '
        Label303.Dock = System.Windows.Forms.DockStyle.Fill
        Label303.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label303.Location = New System.Drawing.Point(4, 1)
        Label303.Name = "Label303"
        Label303.Size = New System.Drawing.Size(217, 33)
        Label303.TabIndex = 2
        Label303.Text = "dI"
        Label303.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label304
        '
        Label304.Dock = System.Windows.Forms.DockStyle.Fill
        Label304.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label304.Location = New System.Drawing.Point(676, 1)
        Label304.Name = "Label304"
        Label304.Size = New System.Drawing.Size(220, 33)
        Label304.TabIndex = 8
        Label304.Text = "Qc14"
        Label304.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_Qc14_Val
        '
        Lbl_Chn14_Qc14_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_Qc14_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn14_Qc14_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn14_Qc14_Val.Name = "Lbl_Chn14_Qc14_Val"
        Lbl_Chn14_Qc14_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn14_Qc14_Val.TabIndex = 9
        Lbl_Chn14_Qc14_Val.Text = "0.0 KVArh"
        Lbl_Chn14_Qc14_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label306
        '
        Label306.BackColor = System.Drawing.Color.LightSteelBlue
        Label306.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label306.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label306.Location = New System.Drawing.Point(19, 186)
        Label306.Margin = New System.Windows.Forms.Padding(3)
        Label306.Name = "Label306"
        Label306.Size = New System.Drawing.Size(900, 25)
        Label306.TabIndex = 24
        Label306.Text = "Channel 14"
        Label306.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel33
        '
        TableLayoutPanel33.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel33.ColumnCount = 7
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel33.Controls.Add(Me.Lbl_Chn14_P_Val, 2, 1)
        TableLayoutPanel33.Controls.Add(Me.Lbl_Chn14_I_Val, 1, 1)
        TableLayoutPanel33.Controls.Add(Me.Lbl_Chn14_V_Val, 0, 1)
        TableLayoutPanel33.Controls.Add(Me.Label310, 2, 0)
        TableLayoutPanel33.Controls.Add(Me.Lbl_Chn14_I_Cap, 1, 0)
        TableLayoutPanel33.Controls.Add(Me.Lbl_Chn14_V_Cap, 0, 0)
        TableLayoutPanel33.Controls.Add(Me.Label313, 3, 0)
        TableLayoutPanel33.Controls.Add(Me.Label314, 4, 0)
        TableLayoutPanel33.Controls.Add(Me.Label315, 5, 0)
        TableLayoutPanel33.Controls.Add(Me.Label316, 6, 0)
        TableLayoutPanel33.Controls.Add(Me.Lbl_Chn14_Q_Val, 3, 1)
        TableLayoutPanel33.Controls.Add(Me.Lbl_Chn14_S_Val, 4, 1)
        TableLayoutPanel33.Controls.Add(Me.Lbl_Chn14_PF_Val, 5, 1)
        TableLayoutPanel33.Controls.Add(Me.Lbl_Chn14_Tn_Val, 6, 1)
        TableLayoutPanel33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel33.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel33.Name = "TableLayoutPanel33"
        TableLayoutPanel33.RowCount = 2
        TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel33.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel33.TabIndex = 22
        '
        'Lbl_Chn14_P_Val
        '
        Lbl_Chn14_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn14_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn14_P_Val.Name = "Lbl_Chn14_P_Val"
        Lbl_Chn14_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn14_P_Val.TabIndex = 7
        Lbl_Chn14_P_Val.Text = "0.0 kW"
        Lbl_Chn14_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_I_Val
        '
        Lbl_Chn14_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn14_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn14_I_Val.Name = "Lbl_Chn14_I_Val"
        Lbl_Chn14_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn14_I_Val.TabIndex = 6
        Lbl_Chn14_I_Val.Text = "0.0 A"
        Lbl_Chn14_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_V_Val
        '
        Lbl_Chn14_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn14_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn14_V_Val.Name = "Lbl_Chn14_V_Val"
        Lbl_Chn14_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn14_V_Val.TabIndex = 5
        Lbl_Chn14_V_Val.Tag = ""
        Lbl_Chn14_V_Val.Text = "0.0 V"
        Lbl_Chn14_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label310
        '
        Label310.Dock = System.Windows.Forms.DockStyle.Fill
        Label310.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label310.Location = New System.Drawing.Point(260, 1)
        Label310.Name = "Label310"
        Label310.Size = New System.Drawing.Size(121, 33)
        Label310.TabIndex = 4
        Label310.Text = "Active Power (P)"
        Label310.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_I_Cap
        '
        Lbl_Chn14_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn14_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn14_I_Cap.Name = "Lbl_Chn14_I_Cap"
        Lbl_Chn14_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn14_I_Cap.TabIndex = 3
        Lbl_Chn14_I_Cap.Text = "I RMS"
        Lbl_Chn14_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_V_Cap
        '
        Lbl_Chn14_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn14_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn14_V_Cap.Name = "Lbl_Chn14_V_Cap"
        Lbl_Chn14_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn14_V_Cap.TabIndex = 2
        Lbl_Chn14_V_Cap.Text = "V-1"
        Lbl_Chn14_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label313
        '
        Label313.Dock = System.Windows.Forms.DockStyle.Fill
        Label313.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label313.Location = New System.Drawing.Point(388, 1)
        Label313.Name = "Label313"
        Label313.Size = New System.Drawing.Size(121, 33)
        Label313.TabIndex = 8
        Label313.Text = "Reactive Power (Q)"
        Label313.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label314
        '
        Label314.Dock = System.Windows.Forms.DockStyle.Fill
        Label314.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label314.Location = New System.Drawing.Point(516, 1)
        Label314.Name = "Label314"
        Label314.Size = New System.Drawing.Size(121, 33)
        Label314.TabIndex = 9
        Label314.Text = "Apparent Power (S)"
        Label314.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label315
        '
        Label315.Dock = System.Windows.Forms.DockStyle.Fill
        Label315.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label315.Location = New System.Drawing.Point(644, 1)
        Label315.Name = "Label315"
        Label315.Size = New System.Drawing.Size(121, 33)
        Label315.TabIndex = 10
        Label315.Text = "Power Factor (PF)"
        Label315.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label316
        '
        Label316.Dock = System.Windows.Forms.DockStyle.Fill
        Label316.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label316.Location = New System.Drawing.Point(772, 1)
        Label316.Name = "Label316"
        Label316.Size = New System.Drawing.Size(124, 33)
        Label316.TabIndex = 11
        Label316.Text = "Tangent (Tn)"
        Label316.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_Q_Val
        '
        Lbl_Chn14_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn14_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn14_Q_Val.Name = "Lbl_Chn14_Q_Val"
        Lbl_Chn14_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn14_Q_Val.TabIndex = 12
        Lbl_Chn14_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn14_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_S_Val
        '
        Lbl_Chn14_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn14_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn14_S_Val.Name = "Lbl_Chn14_S_Val"
        Lbl_Chn14_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn14_S_Val.TabIndex = 13
        Lbl_Chn14_S_Val.Text = "0.0 kVA"
        Lbl_Chn14_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_PF_Val
        '
        Lbl_Chn14_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn14_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn14_PF_Val.Name = "Lbl_Chn14_PF_Val"
        Lbl_Chn14_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn14_PF_Val.TabIndex = 14
        Lbl_Chn14_PF_Val.Text = "0.000"
        Lbl_Chn14_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn14_Tn_Val
        '
        Lbl_Chn14_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn14_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn14_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn14_Tn_Val.Name = "Lbl_Chn14_Tn_Val"
        Lbl_Chn14_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn14_Tn_Val.TabIndex = 15
        Lbl_Chn14_Tn_Val.Text = "0.0 %"
        Lbl_Chn14_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_14_1
        '
        Lbl_Channel_14_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_14_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_14_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_14_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_14_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_14_1.Name = "Lbl_Channel_14_1"
        Lbl_Channel_14_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_14_1.TabIndex = 23
        Lbl_Channel_14_1.Text = "Channel 14"
        Lbl_Channel_14_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel15
        '
        TabPg_Channel15.Controls.Add(Me.TableLayoutPanel34)
        TabPg_Channel15.Controls.Add(Me.Label330)
        TabPg_Channel15.Controls.Add(Me.TableLayoutPanel35)
        TabPg_Channel15.Controls.Add(Me.Lbl_Channel_15_1)
        TabPg_Channel15.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel15.Name = "TabPg_Channel15"
        TabPg_Channel15.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel15.TabIndex = 14
        TabPg_Channel15.Text = "Channel 15"
        TabPg_Channel15.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel34
        '
        TableLayoutPanel34.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel34.ColumnCount = 4
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel34.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel34.Controls.Add(Me.Lbl_Chn15_Pi15_Val, 2, 1)
        TableLayoutPanel34.Controls.Add(Me.Lbl_Chn15_dP_Val, 1, 1)
        TableLayoutPanel34.Controls.Add(Me.Lbl_Chn15_dI_Val, 0, 1)
        TableLayoutPanel34.Controls.Add(Me.Label325, 2, 0)
        TableLayoutPanel34.Controls.Add(Me.Label326, 1, 0)
        TableLayoutPanel34.Controls.Add(Me.Label327, 0, 0)
        TableLayoutPanel34.Controls.Add(Me.Label328, 3, 0)
        TableLayoutPanel34.Controls.Add(Me.Lbl_Chn15_Qc15_Val, 3, 1)
        TableLayoutPanel34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel34.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel34.Name = "TableLayoutPanel34"
        TableLayoutPanel34.RowCount = 2

    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()
        '
        'TableLayoutPanel43
        '
        TableLayoutPanel43.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel43.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel43.TabIndex = 26
        '
        'Lbl_Chn19_P_Val
        '
        Lbl_Chn19_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn19_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn19_P_Val.Name = "Lbl_Chn19_P_Val"
        Lbl_Chn19_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn19_P_Val.TabIndex = 7
        Lbl_Chn19_P_Val.Text = "0.0 kW"
        Lbl_Chn19_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_I_Val
        '
        Lbl_Chn19_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn19_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn19_I_Val.Name = "Lbl_Chn19_I_Val"
        Lbl_Chn19_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn19_I_Val.TabIndex = 6
        Lbl_Chn19_I_Val.Text = "0.0 A"
        Lbl_Chn19_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_V_Val
        '
        Lbl_Chn19_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn19_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn19_V_Val.Name = "Lbl_Chn19_V_Val"
        Lbl_Chn19_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn19_V_Val.TabIndex = 5
        Lbl_Chn19_V_Val.Tag = ""
        Lbl_Chn19_V_Val.Text = "0.0 V"
        Lbl_Chn19_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label433
        '
        Label433.Dock = System.Windows.Forms.DockStyle.Fill
        Label433.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label433.Location = New System.Drawing.Point(260, 1)
        Label433.Name = "Label433"
        Label433.Size = New System.Drawing.Size(121, 33)
        Label433.TabIndex = 4
        Label433.Text = "Active Power (P)"
        Label433.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_I_Cap
        '
        Lbl_Chn19_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn19_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn19_I_Cap.Name = "Lbl_Chn19_I_Cap"
        Lbl_Chn19_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn19_I_Cap.TabIndex = 3
        Lbl_Chn19_I_Cap.Text = "I RMS"
        Lbl_Chn19_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_V_Cap
        '
        Lbl_Chn19_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn19_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn19_V_Cap.Name = "Lbl_Chn19_V_Cap"
        Lbl_Chn19_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn19_V_Cap.TabIndex = 2
        Lbl_Chn19_V_Cap.Text = "V-1"
        Lbl_Chn19_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label436
        '
        Label436.Dock = System.Windows.Forms.DockStyle.Fill
        Label436.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label436.Location = New System.Drawing.Point(388, 1)
        Label436.Name = "Label436"
        Label436.Size = New System.Drawing.Size(121, 33)
        Label436.TabIndex = 8
        Label436.Text = "Reactive Power (Q)"
        Label436.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label437
        '
        Label437.Dock = System.Windows.Forms.DockStyle.Fill
        Label437.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label437.Location = New System.Drawing.Point(516, 1)
        Label437.Name = "Label437"
        Label437.Size = New System.Drawing.Size(121, 33)
        Label437.TabIndex = 9
        Label437.Text = "Apparent Power (S)"
        Label437.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label438
        '
        Label438.Dock = System.Windows.Forms.DockStyle.Fill
        Label438.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label438.Location = New System.Drawing.Point(644, 1)
        Label438.Name = "Label438"
        Label438.Size = New System.Drawing.Size(121, 33)
        Label438.TabIndex = 10
        Label438.Text = "Power Factor (PF)"
        Label438.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label439
        '
        Label439.Dock = System.Windows.Forms.DockStyle.Fill
        Label439.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label439.Location = New System.Drawing.Point(772, 1)
        Label439.Name = "Label439"
        Label439.Size = New System.Drawing.Size(124, 33)
        Label439.TabIndex = 11
        Label439.Text = "Tangent (Tn)"
        Label439.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_Q_Val
        '
        Lbl_Chn19_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn19_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn19_Q_Val.Name = "Lbl_Chn19_Q_Val"
        Lbl_Chn19_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn19_Q_Val.TabIndex = 12
        Lbl_Chn19_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn19_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_S_Val
        '
        Lbl_Chn19_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn19_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn19_S_Val.Name = "Lbl_Chn19_S_Val"
        Lbl_Chn19_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn19_S_Val.TabIndex = 13
        Lbl_Chn19_S_Val.Text = "0.0 kVA"
        Lbl_Chn19_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_PF_Val
        '
        Lbl_Chn19_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn19_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn19_PF_Val.Name = "Lbl_Chn19_PF_Val"
        Lbl_Chn19_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn19_PF_Val.TabIndex = 14
        Lbl_Chn19_PF_Val.Text = "0.000"
        Lbl_Chn19_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn19_Tn_Val
        '
        Lbl_Chn19_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn19_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn19_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn19_Tn_Val.Name = "Lbl_Chn19_Tn_Val"
        Lbl_Chn19_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn19_Tn_Val.TabIndex = 15
        Lbl_Chn19_Tn_Val.Text = "0.0 %"
        Lbl_Chn19_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_19_1
        '
        Lbl_Channel_19_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_19_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_19_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_19_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_19_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_19_1.Name = "Lbl_Channel_19_1"
        Lbl_Channel_19_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_19_1.TabIndex = 27
        Lbl_Channel_19_1.Text = "Channel 19"
        Lbl_Channel_19_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel20
        '
        TabPg_Channel20.Controls.Add(TableLayoutPanel44)
        TabPg_Channel20.Controls.Add(Label453)
        TabPg_Channel20.Controls.Add(TableLayoutPanel45)
        TabPg_Channel20.Controls.Add(Lbl_Channel_20_1)
        TabPg_Channel20.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel20.Name = "TabPg_Channel20"
        TabPg_Channel20.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel20.TabIndex = 19
        TabPg_Channel20.Text = "Channel 20"
        TabPg_Channel20.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel44
        '
        TableLayoutPanel44.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel44.ColumnCount = 4
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel44.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel44.Controls.Add(Lbl_Chn20_Pi20_Val, 2, 1)
        TableLayoutPanel44.Controls.Add(Lbl_Chn20_dP_Val, 1, 1)
        TableLayoutPanel44.Controls.Add(Lbl_Chn20_dI_Val, 0, 1)
        TableLayoutPanel44.Controls.Add(Label448, 2, 0)
        TableLayoutPanel44.Controls.Add(Label449, 1, 0)
        TableLayoutPanel44.Controls.Add(Label450, 0, 0)
        TableLayoutPanel44.Controls.Add(Label451, 3, 0)
        TableLayoutPanel44.Controls.Add(Lbl_Chn20_Qc20_Val, 3, 1)
        TableLayoutPanel44.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel44.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel44.Name = "TableLayoutPanel44"
        TableLayoutPanel44.RowCount = 2
        TableLayoutPanel44.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel44.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel44.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel44.TabIndex = 29
        '
        'Lbl_Chn20_Pi20_Val
        '
        Lbl_Chn20_Pi20_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_Pi20_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn20_Pi20_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn20_Pi20_Val.Name = "Lbl_Chn20_Pi20_Val"
        Lbl_Chn20_Pi20_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn20_Pi20_Val.TabIndex = 7
        Lbl_Chn20_Pi20_Val.Text = "0.0 kWh"
        Lbl_Chn20_Pi20_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_dP_Val
        '
        Lbl_Chn20_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn20_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn20_dP_Val.Name = "Lbl_Chn20_dP_Val"
        Lbl_Chn20_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn20_dP_Val.TabIndex = 6
        Lbl_Chn20_dP_Val.Text = "0.0 kW"
        Lbl_Chn20_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_dI_Val
        '
        Lbl_Chn20_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn20_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn20_dI_Val.Name = "Lbl_Chn20_dI_Val"
        Lbl_Chn20_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn20_dI_Val.TabIndex = 5
        Lbl_Chn20_dI_Val.Tag = ""
        Lbl_Chn20_dI_Val.Text = "0.0 A"
        Lbl_Chn20_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label448
        '
        Label448.Dock = System.Windows.Forms.DockStyle.Fill
        Label448.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label448.Location = New System.Drawing.Point(452, 1)
        Label448.Name = "Label448"
        Label448.Size = New System.Drawing.Size(217, 33)
        Label448.TabIndex = 4
        Label448.Text = "Pi20"
        Label448.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label449
        '
        Label449.Dock = System.Windows.Forms.DockStyle.Fill
        Label449.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label449.Location = New System.Drawing.Point(228, 1)
        Label449.Name = "Label449"
        Label449.Size = New System.Drawing.Size(217, 33)
        Label449.TabIndex = 3
        Label449.Text = "dP"
        Label449.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label450
        '
        Label450.Dock = System.Windows.Forms.DockStyle.Fill
        Label450.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label450.Location = New System.Drawing.Point(4, 1)
        Label450.Name = "Label450"
        Label450.Size = New System.Drawing.Size(217, 33)
        Label450.TabIndex = 2
        Label450.Text = "dI"
        Label450.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label451
        '
        Label451.Dock = System.Windows.Forms.DockStyle.Fill
        Label451.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label451.Location = New System.Drawing.Point(676, 1)
        Label451.Name = "Label451"
        Label451.Size = New System.Drawing.Size(220, 33)
        Label451.TabIndex = 8
        Label451.Text = "Qc20"
        Label451.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_Qc20_Val
        '
        Lbl_Chn20_Qc20_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_Qc20_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn20_Qc20_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn20_Qc20_Val.Name = "Lbl_Chn20_Qc20_Val"
        Lbl_Chn20_Qc20_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn20_Qc20_Val.TabIndex = 9
        Lbl_Chn20_Qc20_Val.Text = "0.0 KVArh"
        Lbl_Chn20_Qc20_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label453
        '
        Label453.BackColor = System.Drawing.Color.LightSteelBlue
        Label453.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label453.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label453.Location = New System.Drawing.Point(19, 186)
        Label453.Margin = New System.Windows.Forms.Padding(3)
        Label453.Name = "Label453"
        Label453.Size = New System.Drawing.Size(900, 25)
        Label453.TabIndex = 28
        Label453.Text = "Channel 20"
        Label453.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel45
        '
        TableLayoutPanel45.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel45.ColumnCount = 7
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel45.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel45.Controls.Add(Lbl_Chn20_P_Val, 2, 1)
        TableLayoutPanel45.Controls.Add(Lbl_Chn20_I_Val, 1, 1)
        TableLayoutPanel45.Controls.Add(Lbl_Chn20_V_Val, 0, 1)
        TableLayoutPanel45.Controls.Add(Label457, 2, 0)
        TableLayoutPanel45.Controls.Add(Lbl_Chn20_I_Cap, 1, 0)
        TableLayoutPanel45.Controls.Add(Lbl_Chn20_V_Cap, 0, 0)
        TableLayoutPanel45.Controls.Add(Label460, 3, 0)
        TableLayoutPanel45.Controls.Add(Label461, 4, 0)
        TableLayoutPanel45.Controls.Add(Label462, 5, 0)
        TableLayoutPanel45.Controls.Add(Label463, 6, 0)
        TableLayoutPanel45.Controls.Add(Lbl_Chn20_Q_Val, 3, 1)
        TableLayoutPanel45.Controls.Add(Lbl_Chn20_S_Val, 4, 1)
        TableLayoutPanel45.Controls.Add(Lbl_Chn20_PF_Val, 5, 1)
        TableLayoutPanel45.Controls.Add(Lbl_Chn20_Tn_Val, 6, 1)
        TableLayoutPanel45.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel45.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel45.Name = "TableLayoutPanel45"
        TableLayoutPanel45.RowCount = 2
        TableLayoutPanel45.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel45.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel45.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel45.TabIndex = 26
        '
        'Lbl_Chn20_P_Val
        '
        Lbl_Chn20_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn20_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn20_P_Val.Name = "Lbl_Chn20_P_Val"
        Lbl_Chn20_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn20_P_Val.TabIndex = 7
        Lbl_Chn20_P_Val.Text = "0.0 kW"
        Lbl_Chn20_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_I_Val
        '
        Lbl_Chn20_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn20_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn20_I_Val.Name = "Lbl_Chn20_I_Val"
        Lbl_Chn20_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn20_I_Val.TabIndex = 6
        Lbl_Chn20_I_Val.Text = "0.0 A"
        Lbl_Chn20_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_V_Val
        '
        Lbl_Chn20_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn20_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn20_V_Val.Name = "Lbl_Chn20_V_Val"
        Lbl_Chn20_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn20_V_Val.TabIndex = 5
        Lbl_Chn20_V_Val.Tag = ""
        Lbl_Chn20_V_Val.Text = "0.0 V"
        Lbl_Chn20_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label457
        '
        Label457.Dock = System.Windows.Forms.DockStyle.Fill
        Label457.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label457.Location = New System.Drawing.Point(260, 1)
        Label457.Name = "Label457"
        Label457.Size = New System.Drawing.Size(121, 33)
        Label457.TabIndex = 4
        Label457.Text = "Active Power (P)"
        Label457.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_I_Cap
        '
        Lbl_Chn20_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn20_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn20_I_Cap.Name = "Lbl_Chn20_I_Cap"
        Lbl_Chn20_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn20_I_Cap.TabIndex = 3
        Lbl_Chn20_I_Cap.Text = "I RMS"
        Lbl_Chn20_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_V_Cap
        '
        Lbl_Chn20_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn20_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn20_V_Cap.Name = "Lbl_Chn20_V_Cap"
        Lbl_Chn20_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn20_V_Cap.TabIndex = 2
        Lbl_Chn20_V_Cap.Text = "V-1"
        Lbl_Chn20_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label460
        '
        Label460.Dock = System.Windows.Forms.DockStyle.Fill
        Label460.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label460.Location = New System.Drawing.Point(388, 1)
        Label460.Name = "Label460"
        Label460.Size = New System.Drawing.Size(121, 33)
        Label460.TabIndex = 8
        Label460.Text = "Reactive Power (Q)"
        Label460.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label461
        '
        Label461.Dock = System.Windows.Forms.DockStyle.Fill
        Label461.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label461.Location = New System.Drawing.Point(516, 1)
        Label461.Name = "Label461"
        Label461.Size = New System.Drawing.Size(121, 33)
        Label461.TabIndex = 9
        Label461.Text = "Apparent Power (S)"
        Label461.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label462
        '
        Label462.Dock = System.Windows.Forms.DockStyle.Fill
        Label462.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label462.Location = New System.Drawing.Point(644, 1)
        Label462.Name = "Label462"
        Label462.Size = New System.Drawing.Size(121, 33)
        Label462.TabIndex = 10
        Label462.Text = "Power Factor (PF)"
        Label462.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label463
        '
        Label463.Dock = System.Windows.Forms.DockStyle.Fill
        Label463.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label463.Location = New System.Drawing.Point(772, 1)
        Label463.Name = "Label463"
        Label463.Size = New System.Drawing.Size(124, 33)
        Label463.TabIndex = 11
        Label463.Text = "Tangent (Tn)"
        Label463.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_Q_Val
        '
        Lbl_Chn20_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn20_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn20_Q_Val.Name = "Lbl_Chn20_Q_Val"
        Lbl_Chn20_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn20_Q_Val.TabIndex = 12
        Lbl_Chn20_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn20_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_S_Val
        '
        Lbl_Chn20_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn20_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn20_S_Val.Name = "Lbl_Chn20_S_Val"
        Lbl_Chn20_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn20_S_Val.TabIndex = 13
        Lbl_Chn20_S_Val.Text = "0.0 kVA"
        Lbl_Chn20_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_PF_Val
        '
        Lbl_Chn20_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn20_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn20_PF_Val.Name = "Lbl_Chn20_PF_Val"
        Lbl_Chn20_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn20_PF_Val.TabIndex = 14
        Lbl_Chn20_PF_Val.Text = "0.000"
        Lbl_Chn20_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn20_Tn_Val
        '
        Lbl_Chn20_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn20_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn20_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn20_Tn_Val.Name = "Lbl_Chn20_Tn_Val"
        Lbl_Chn20_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn20_Tn_Val.TabIndex = 15
        Lbl_Chn20_Tn_Val.Text = "0.0 %"
        Lbl_Chn20_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_20_1
        '
        Lbl_Channel_20_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_20_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_20_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_20_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_20_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_20_1.Name = "Lbl_Channel_20_1"
        Lbl_Channel_20_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_20_1.TabIndex = 27
        Lbl_Channel_20_1.Text = "Channel 20"
        Lbl_Channel_20_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel21
        '
        TabPg_Channel21.Controls.Add(TableLayoutPanel46)
        TabPg_Channel21.Controls.Add(Label477)
        TabPg_Channel21.Controls.Add(TableLayoutPanel47)
        TabPg_Channel21.Controls.Add(Lbl_Channel_21_1)
        TabPg_Channel21.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel21.Name = "TabPg_Channel21"
        TabPg_Channel21.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel21.TabIndex = 20
        TabPg_Channel21.Text = "Channel 21"
        TabPg_Channel21.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel46
        '
        TableLayoutPanel46.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel46.ColumnCount = 4
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel46.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel46.Controls.Add(Lbl_Chn21_Pi21_Val, 2, 1)
        TableLayoutPanel46.Controls.Add(Lbl_Chn21_dP_Val, 1, 1)
        TableLayoutPanel46.Controls.Add(Lbl_Chn21_dI_Val, 0, 1)
        TableLayoutPanel46.Controls.Add(Label472, 2, 0)
        TableLayoutPanel46.Controls.Add(Label473, 1, 0)
        TableLayoutPanel46.Controls.Add(Label474, 0, 0)
        TableLayoutPanel46.Controls.Add(Label475, 3, 0)
        TableLayoutPanel46.Controls.Add(Lbl_Chn21_Qc21_Val, 3, 1)
        TableLayoutPanel46.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel46.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel46.Name = "TableLayoutPanel46"
        TableLayoutPanel46.RowCount = 2
        TableLayoutPanel46.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel46.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel46.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel46.TabIndex = 29
        '
        'Lbl_Chn21_Pi21_Val
        '
        Lbl_Chn21_Pi21_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_Pi21_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn21_Pi21_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn21_Pi21_Val.Name = "Lbl_Chn21_Pi21_Val"
        Lbl_Chn21_Pi21_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn21_Pi21_Val.TabIndex = 7
        Lbl_Chn21_Pi21_Val.Text = "0.0 kWh"
        Lbl_Chn21_Pi21_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_dP_Val
        '
        Lbl_Chn21_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn21_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn21_dP_Val.Name = "Lbl_Chn21_dP_Val"
        Lbl_Chn21_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn21_dP_Val.TabIndex = 6
        Lbl_Chn21_dP_Val.Text = "0.0 kW"
        Lbl_Chn21_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_dI_Val
        '
        Lbl_Chn21_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn21_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn21_dI_Val.Name = "Lbl_Chn21_dI_Val"
        Lbl_Chn21_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn21_dI_Val.TabIndex = 5
        Lbl_Chn21_dI_Val.Tag = ""
        Lbl_Chn21_dI_Val.Text = "0.0 A"
        Lbl_Chn21_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label472
        '
        Label472.Dock = System.Windows.Forms.DockStyle.Fill
        Label472.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label472.Location = New System.Drawing.Point(452, 1)
        Label472.Name = "Label472"
        Label472.Size = New System.Drawing.Size(217, 33)
        Label472.TabIndex = 4
        Label472.Text = "Pi21"
        Label472.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label473
        '
        Label473.Dock = System.Windows.Forms.DockStyle.Fill
        Label473.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label473.Location = New System.Drawing.Point(228, 1)
        Label473.Name = "Label473"
        Label473.Size = New System.Drawing.Size(217, 33)
        Label473.TabIndex = 3
        Label473.Text = "dP"
        Label473.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label474
        '
        Label474.Dock = System.Windows.Forms.DockStyle.Fill
        Label474.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label474.Location = New System.Drawing.Point(4, 1)
        Label474.Name = "Label474"
        Label474.Size = New System.Drawing.Size(217, 33)
        Label474.TabIndex = 2
        Label474.Text = "dI"
        Label474.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label475
        '
        Label475.Dock = System.Windows.Forms.DockStyle.Fill
        Label475.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label475.Location = New System.Drawing.Point(676, 1)
        Label475.Name = "Label475"
        Label475.Size = New System.Drawing.Size(220, 33)
        Label475.TabIndex = 8
        Label475.Text = "Qc21"
        Label475.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_Qc21_Val
        '
        Lbl_Chn21_Qc21_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_Qc21_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn21_Qc21_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn21_Qc21_Val.Name = "Lbl_Chn21_Qc21_Val"
        Lbl_Chn21_Qc21_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn21_Qc21_Val.TabIndex = 9
        Lbl_Chn21_Qc21_Val.Text = "0.0 KVArh"
        Lbl_Chn21_Qc21_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label477
        '
        Label477.BackColor = System.Drawing.Color.LightSteelBlue
        Label477.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label477.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label477.Location = New System.Drawing.Point(19, 186)
        Label477.Margin = New System.Windows.Forms.Padding(3)
        Label477.Name = "Label477"
        Label477.Size = New System.Drawing.Size(900, 25)
        Label477.TabIndex = 28
        Label477.Text = "Channel 21"
        Label477.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel47
        '
        TableLayoutPanel47.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel47.ColumnCount = 7
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel47.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel47.Controls.Add(Lbl_Chn21_P_Val, 2, 1)
        TableLayoutPanel47.Controls.Add(Lbl_Chn21_I_Val, 1, 1)
        TableLayoutPanel47.Controls.Add(Lbl_Chn21_V_Val, 0, 1)
        TableLayoutPanel47.Controls.Add(Label481, 2, 0)
        TableLayoutPanel47.Controls.Add(Lbl_Chn21_I_Cap, 1, 0)
        TableLayoutPanel47.Controls.Add(Lbl_Chn21_V_Cap, 0, 0)
        TableLayoutPanel47.Controls.Add(Label484, 3, 0)
        TableLayoutPanel47.Controls.Add(Label485, 4, 0)
        TableLayoutPanel47.Controls.Add(Label486, 5, 0)
        TableLayoutPanel47.Controls.Add(Label487, 6, 0)
        TableLayoutPanel47.Controls.Add(Lbl_Chn21_Q_Val, 3, 1)
        TableLayoutPanel47.Controls.Add(Lbl_Chn21_S_Val, 4, 1)
        TableLayoutPanel47.Controls.Add(Lbl_Chn21_PF_Val, 5, 1)
        TableLayoutPanel47.Controls.Add(Lbl_Chn21_Tn_Val, 6, 1)
        TableLayoutPanel47.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel47.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel47.Name = "TableLayoutPanel47"
        TableLayoutPanel47.RowCount = 2
        TableLayoutPanel47.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel47.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel47.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel47.TabIndex = 26
        '
        'Lbl_Chn21_P_Val
        '
        Lbl_Chn21_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn21_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn21_P_Val.Name = "Lbl_Chn21_P_Val"
        Lbl_Chn21_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn21_P_Val.TabIndex = 7
        Lbl_Chn21_P_Val.Text = "0.0 kW"
        Lbl_Chn21_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_I_Val
        '
        Lbl_Chn21_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn21_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn21_I_Val.Name = "Lbl_Chn21_I_Val"
        Lbl_Chn21_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn21_I_Val.TabIndex = 6
        Lbl_Chn21_I_Val.Text = "0.0 A"
        Lbl_Chn21_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_V_Val
        '
        Lbl_Chn21_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn21_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn21_V_Val.Name = "Lbl_Chn21_V_Val"
        Lbl_Chn21_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn21_V_Val.TabIndex = 5
        Lbl_Chn21_V_Val.Tag = ""
        Lbl_Chn21_V_Val.Text = "0.0 V"
        Lbl_Chn21_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label481
        '
        Label481.Dock = System.Windows.Forms.DockStyle.Fill
        Label481.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label481.Location = New System.Drawing.Point(260, 1)
        Label481.Name = "Label481"
        Label481.Size = New System.Drawing.Size(121, 33)
        Label481.TabIndex = 4
        Label481.Text = "Active Power (P)"
        Label481.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_I_Cap
        '
        Lbl_Chn21_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn21_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn21_I_Cap.Name = "Lbl_Chn21_I_Cap"
        Lbl_Chn21_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn21_I_Cap.TabIndex = 3
        Lbl_Chn21_I_Cap.Text = "I RMS"
        Lbl_Chn21_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_V_Cap
        '
        Lbl_Chn21_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn21_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn21_V_Cap.Name = "Lbl_Chn21_V_Cap"
        Lbl_Chn21_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn21_V_Cap.TabIndex = 2
        Lbl_Chn21_V_Cap.Text = "V-1"
        Lbl_Chn21_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label484
        '
        Label484.Dock = System.Windows.Forms.DockStyle.Fill
        Label484.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label484.Location = New System.Drawing.Point(388, 1)
        Label484.Name = "Label484"
        Label484.Size = New System.Drawing.Size(121, 33)
        Label484.TabIndex = 8
        Label484.Text = "Reactive Power (Q)"
        Label484.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label485
        '
        Label485.Dock = System.Windows.Forms.DockStyle.Fill
        Label485.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label485.Location = New System.Drawing.Point(516, 1)
        Label485.Name = "Label485"
        Label485.Size = New System.Drawing.Size(121, 33)
        Label485.TabIndex = 9
        Label485.Text = "Apparent Power (S)"
        Label485.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label486
        '
        Label486.Dock = System.Windows.Forms.DockStyle.Fill
        Label486.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label486.Location = New System.Drawing.Point(644, 1)
        Label486.Name = "Label486"
        Label486.Size = New System.Drawing.Size(121, 33)
        Label486.TabIndex = 10
        Label486.Text = "Power Factor (PF)"
        Label486.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label487
        '
        Label487.Dock = System.Windows.Forms.DockStyle.Fill
        Label487.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label487.Location = New System.Drawing.Point(772, 1)
        Label487.Name = "Label487"
        Label487.Size = New System.Drawing.Size(124, 33)
        Label487.TabIndex = 11
        Label487.Text = "Tangent (Tn)"
        Label487.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_Q_Val
        '
        Lbl_Chn21_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn21_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn21_Q_Val.Name = "Lbl_Chn21_Q_Val"
        Lbl_Chn21_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn21_Q_Val.TabIndex = 12
        Lbl_Chn21_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn21_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_S_Val
        '
        Lbl_Chn21_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn21_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn21_S_Val.Name = "Lbl_Chn21_S_Val"
        Lbl_Chn21_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn21_S_Val.TabIndex = 13
        Lbl_Chn21_S_Val.Text = "0.0 kVA"
        Lbl_Chn21_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_PF_Val
        '
        Lbl_Chn21_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn21_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn21_PF_Val.Name = "Lbl_Chn21_PF_Val"
        Lbl_Chn21_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn21_PF_Val.TabIndex = 14
        Lbl_Chn21_PF_Val.Text = "0.000"
        Lbl_Chn21_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn21_Tn_Val
        '
        Lbl_Chn21_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn21_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn21_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn21_Tn_Val.Name = "Lbl_Chn21_Tn_Val"
        Lbl_Chn21_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn21_Tn_Val.TabIndex = 15
        Lbl_Chn21_Tn_Val.Text = "0.0 %"
        Lbl_Chn21_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_21_1
        '
        Lbl_Channel_21_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_21_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_21_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_21_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_21_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_21_1.Name = "Lbl_Channel_21_1"
        Lbl_Channel_21_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_21_1.TabIndex = 27
        Lbl_Channel_21_1.Text = "Channel 21"
        Lbl_Channel_21_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart12()
        '
        'TabPg_Channel22
        '
        TabPg_Channel22.Controls.Add(TableLayoutPanel48)
        TabPg_Channel22.Controls.Add(Label501)
        TabPg_Channel22.Controls.Add(TableLayoutPanel49)
        TabPg_Channel22.Controls.Add(Lbl_Channel_22_1)
        TabPg_Channel22.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel22.Name = "TabPg_Channel22"
        TabPg_Channel22.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel22.TabIndex = 21
        TabPg_Channel22.Text = "Channel 22"
        TabPg_Channel22.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel48
        '
        TableLayoutPanel48.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel48.ColumnCount = 4
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel48.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel48.Controls.Add(Lbl_Chn22_Pi22_Val, 2, 1)
        TableLayoutPanel48.Controls.Add(Lbl_Chn22_dP_Val, 1, 1)
        TableLayoutPanel48.Controls.Add(Lbl_Chn22_dI_Val, 0, 1)
        TableLayoutPanel48.Controls.Add(Label496, 2, 0)
        TableLayoutPanel48.Controls.Add(Label497, 1, 0)
        TableLayoutPanel48.Controls.Add(Label498, 0, 0)
        TableLayoutPanel48.Controls.Add(Label499, 3, 0)
        TableLayoutPanel48.Controls.Add(Lbl_Chn22_Qc22_Val, 3, 1)
        TableLayoutPanel48.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel48.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel48.Name = "TableLayoutPanel48"
        TableLayoutPanel48.RowCount = 2
        TableLayoutPanel48.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel48.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel48.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel48.TabIndex = 29
        '
        'Lbl_Chn22_Pi22_Val
        '
        Lbl_Chn22_Pi22_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_Pi22_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn22_Pi22_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn22_Pi22_Val.Name = "Lbl_Chn22_Pi22_Val"
        Lbl_Chn22_Pi22_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn22_Pi22_Val.TabIndex = 7
        Lbl_Chn22_Pi22_Val.Text = "0.0 kWh"
        Lbl_Chn22_Pi22_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_dP_Val
        '
        Lbl_Chn22_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn22_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn22_dP_Val.Name = "Lbl_Chn22_dP_Val"
        Lbl_Chn22_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn22_dP_Val.TabIndex = 6
        Lbl_Chn22_dP_Val.Text = "0.0 kW"
        Lbl_Chn22_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_dI_Val
        '
        Lbl_Chn22_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn22_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn22_dI_Val.Name = "Lbl_Chn22_dI_Val"
        Lbl_Chn22_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn22_dI_Val.TabIndex = 5
        Lbl_Chn22_dI_Val.Tag = ""
        Lbl_Chn22_dI_Val.Text = "0.0 A"
        Lbl_Chn22_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label496
        '
        Label496.Dock = System.Windows.Forms.DockStyle.Fill
        Label496.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label496.Location = New System.Drawing.Point(452, 1)
        Label496.Name = "Label496"
        Label496.Size = New System.Drawing.Size(217, 33)
        Label496.TabIndex = 4
        Label496.Text = "Pi22"
        Label496.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label497
        '
        Label497.Dock = System.Windows.Forms.DockStyle.Fill
        Label497.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label497.Location = New System.Drawing.Point(228, 1)
        Label497.Name = "Label497"
        Label497.Size = New System.Drawing.Size(217, 33)
        Label497.TabIndex = 3
        Label497.Text = "dP"
        Label497.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label498
        '
        Label498.Dock = System.Windows.Forms.DockStyle.Fill
        Label498.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label498.Location = New System.Drawing.Point(4, 1)
        Label498.Name = "Label498"
        Label498.Size = New System.Drawing.Size(217, 33)
        Label498.TabIndex = 2
        Label498.Text = "dI"
        Label498.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label499
        '
        Label499.Dock = System.Windows.Forms.DockStyle.Fill
        Label499.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label499.Location = New System.Drawing.Point(676, 1)
        Label499.Name = "Label499"
        Label499.Size = New System.Drawing.Size(220, 33)
        Label499.TabIndex = 8
        Label499.Text = "Qc22"
        Label499.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_Qc22_Val
        '
        Lbl_Chn22_Qc22_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_Qc22_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn22_Qc22_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn22_Qc22_Val.Name = "Lbl_Chn22_Qc22_Val"
        Lbl_Chn22_Qc22_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn22_Qc22_Val.TabIndex = 9
        Lbl_Chn22_Qc22_Val.Text = "0.0 KVArh"
        Lbl_Chn22_Qc22_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label501
        '
        Label501.BackColor = System.Drawing.Color.LightSteelBlue
        Label501.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label501.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label501.Location = New System.Drawing.Point(19, 186)
        Label501.Margin = New System.Windows.Forms.Padding(3)
        Label501.Name = "Label501"
        Label501.Size = New System.Drawing.Size(900, 25)
        Label501.TabIndex = 28
        Label501.Text = "Channel 22"
        Label501.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel49
        '
        TableLayoutPanel49.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel49.ColumnCount = 7
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel49.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel49.Controls.Add(Lbl_Chn22_P_Val, 2, 1)
        TableLayoutPanel49.Controls.Add(Lbl_Chn22_I_Val, 1, 1)
        TableLayoutPanel49.Controls.Add(Lbl_Chn22_V_Val, 0, 1)
        TableLayoutPanel49.Controls.Add(Label505, 2, 0)
        TableLayoutPanel49.Controls.Add(Lbl_Chn22_I_Cap, 1, 0)
        TableLayoutPanel49.Controls.Add(Lbl_Chn22_V_Cap, 0, 0)
        TableLayoutPanel49.Controls.Add(Label508, 3, 0)
        TableLayoutPanel49.Controls.Add(Label509, 4, 0)
        TableLayoutPanel49.Controls.Add(Label510, 5, 0)
        TableLayoutPanel49.Controls.Add(Label511, 6, 0)
        TableLayoutPanel49.Controls.Add(Lbl_Chn22_Q_Val, 3, 1)
        TableLayoutPanel49.Controls.Add(Lbl_Chn22_S_Val, 4, 1)
        TableLayoutPanel49.Controls.Add(Lbl_Chn22_PF_Val, 5, 1)
        TableLayoutPanel49.Controls.Add(Lbl_Chn22_Tn_Val, 6, 1)
        TableLayoutPanel49.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel49.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel49.Name = "TableLayoutPanel49"
        TableLayoutPanel49.RowCount = 2
        TableLayoutPanel49.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel49.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel49.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel49.TabIndex = 26
        '
        'Lbl_Chn22_P_Val
        '
        Lbl_Chn22_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn22_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn22_P_Val.Name = "Lbl_Chn22_P_Val"
        Lbl_Chn22_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn22_P_Val.TabIndex = 7
        Lbl_Chn22_P_Val.Text = "0.0 kW"
        Lbl_Chn22_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_I_Val
        '
        Lbl_Chn22_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn22_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn22_I_Val.Name = "Lbl_Chn22_I_Val"
        Lbl_Chn22_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn22_I_Val.TabIndex = 6
        Lbl_Chn22_I_Val.Text = "0.0 A"
        Lbl_Chn22_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_V_Val
        '
        Lbl_Chn22_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn22_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn22_V_Val.Name = "Lbl_Chn22_V_Val"
        Lbl_Chn22_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn22_V_Val.TabIndex = 5
        Lbl_Chn22_V_Val.Tag = ""
        Lbl_Chn22_V_Val.Text = "0.0 V"
        Lbl_Chn22_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label505
        '
        Label505.Dock = System.Windows.Forms.DockStyle.Fill
        Label505.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label505.Location = New System.Drawing.Point(260, 1)
        Label505.Name = "Label505"
        Label505.Size = New System.Drawing.Size(121, 33)
        Label505.TabIndex = 4
        Label505.Text = "Active Power (P)"
        Label505.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_I_Cap
        '
        Lbl_Chn22_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn22_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn22_I_Cap.Name = "Lbl_Chn22_I_Cap"
        Lbl_Chn22_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn22_I_Cap.TabIndex = 3
        Lbl_Chn22_I_Cap.Text = "I RMS"
        Lbl_Chn22_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_V_Cap
        '
        Lbl_Chn22_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn22_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn22_V_Cap.Name = "Lbl_Chn22_V_Cap"
        Lbl_Chn22_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn22_V_Cap.TabIndex = 2
        Lbl_Chn22_V_Cap.Text = "V-1"
        Lbl_Chn22_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label508
        '
        Label508.Dock = System.Windows.Forms.DockStyle.Fill
        Label508.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label508.Location = New System.Drawing.Point(388, 1)
        Label508.Name = "Label508"
        Label508.Size = New System.Drawing.Size(121, 33)
        Label508.TabIndex = 8
        Label508.Text = "Reactive Power (Q)"
        Label508.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label509
        '
        Label509.Dock = System.Windows.Forms.DockStyle.Fill
        Label509.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label509.Location = New System.Drawing.Point(516, 1)
        Label509.Name = "Label509"
        Label509.Size = New System.Drawing.Size(121, 33)
        Label509.TabIndex = 9
        Label509.Text = "Apparent Power (S)"
        Label509.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label510
        '
        Label510.Dock = System.Windows.Forms.DockStyle.Fill
        Label510.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label510.Location = New System.Drawing.Point(644, 1)
        Label510.Name = "Label510"
        Label510.Size = New System.Drawing.Size(121, 33)
        Label510.TabIndex = 10
        Label510.Text = "Power Factor (PF)"
        Label510.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label511
        '
        Label511.Dock = System.Windows.Forms.DockStyle.Fill
        Label511.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label511.Location = New System.Drawing.Point(772, 1)
        Label511.Name = "Label511"
        Label511.Size = New System.Drawing.Size(124, 33)
        Label511.TabIndex = 11
        Label511.Text = "Tangent (Tn)"
        Label511.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_Q_Val
        '
        Lbl_Chn22_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn22_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn22_Q_Val.Name = "Lbl_Chn22_Q_Val"
        Lbl_Chn22_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn22_Q_Val.TabIndex = 12
        Lbl_Chn22_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn22_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_S_Val
        '
        Lbl_Chn22_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn22_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn22_S_Val.Name = "Lbl_Chn22_S_Val"
        Lbl_Chn22_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn22_S_Val.TabIndex = 13
        Lbl_Chn22_S_Val.Text = "0.0 kVA"
        Lbl_Chn22_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_PF_Val
        '
        Lbl_Chn22_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn22_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn22_PF_Val.Name = "Lbl_Chn22_PF_Val"
        Lbl_Chn22_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn22_PF_Val.TabIndex = 14
        Lbl_Chn22_PF_Val.Text = "0.000"
        Lbl_Chn22_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn22_Tn_Val
        '
        Lbl_Chn22_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn22_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn22_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn22_Tn_Val.Name = "Lbl_Chn22_Tn_Val"
        Lbl_Chn22_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn22_Tn_Val.TabIndex = 15
        Lbl_Chn22_Tn_Val.Text = "0.0 %"
        Lbl_Chn22_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_22_1
        '
        Lbl_Channel_22_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_22_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_22_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_22_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_22_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_22_1.Name = "Lbl_Channel_22_1"
        Lbl_Channel_22_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_22_1.TabIndex = 27
        Lbl_Channel_22_1.Text = "Channel 22"
        Lbl_Channel_22_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel23
        '
        TabPg_Channel23.Controls.Add(TableLayoutPanel50)
        TabPg_Channel23.Controls.Add(Label525)
        TabPg_Channel23.Controls.Add(TableLayoutPanel51)
        TabPg_Channel23.Controls.Add(Lbl_Channel_23_1)
        TabPg_Channel23.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel23.Name = "TabPg_Channel23"
        TabPg_Channel23.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel23.TabIndex = 22
        TabPg_Channel23.Text = "Channel 23"
        TabPg_Channel23.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel50
        '
        TableLayoutPanel50.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel50.ColumnCount = 4
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel50.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel50.Controls.Add(Lbl_Chn23_Pi23_Val, 2, 1)
        TableLayoutPanel50.Controls.Add(Lbl_Chn23_dP_Val, 1, 1)
        TableLayoutPanel50.Controls.Add(Lbl_Chn23_dI_Val, 0, 1)
        TableLayoutPanel50.Controls.Add(Label520, 2, 0)
        TableLayoutPanel50.Controls.Add(Label521, 1, 0)
        TableLayoutPanel50.Controls.Add(Label522, 0, 0)
        TableLayoutPanel50.Controls.Add(Label523, 3, 0)
        TableLayoutPanel50.Controls.Add(Lbl_Chn23_Qc23_Val, 3, 1)
        TableLayoutPanel50.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel50.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel50.Name = "TableLayoutPanel50"
        TableLayoutPanel50.RowCount = 2
        TableLayoutPanel50.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel50.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel50.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel50.TabIndex = 29
        '
        'Lbl_Chn23_Pi23_Val
        '
        Lbl_Chn23_Pi23_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_Pi23_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn23_Pi23_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn23_Pi23_Val.Name = "Lbl_Chn23_Pi23_Val"
        Lbl_Chn23_Pi23_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn23_Pi23_Val.TabIndex = 7
        Lbl_Chn23_Pi23_Val.Text = "0.0 kWh"
        Lbl_Chn23_Pi23_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_dP_Val
        '
        Lbl_Chn23_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn23_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn23_dP_Val.Name = "Lbl_Chn23_dP_Val"
        Lbl_Chn23_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn23_dP_Val.TabIndex = 6
        Lbl_Chn23_dP_Val.Text = "0.0 kW"
        Lbl_Chn23_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_dI_Val
        '
        Lbl_Chn23_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn23_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn23_dI_Val.Name = "Lbl_Chn23_dI_Val"
        Lbl_Chn23_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn23_dI_Val.TabIndex = 5
        Lbl_Chn23_dI_Val.Tag = ""
        Lbl_Chn23_dI_Val.Text = "0.0 A"
        Lbl_Chn23_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label520
        '
        Label520.Dock = System.Windows.Forms.DockStyle.Fill
        Label520.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label520.Location = New System.Drawing.Point(452, 1)
        Label520.Name = "Label520"
        Label520.Size = New System.Drawing.Size(217, 33)
        Label520.TabIndex = 4
        Label520.Text = "Pi23"
        Label520.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label521
        '
        Label521.Dock = System.Windows.Forms.DockStyle.Fill
        Label521.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label521.Location = New System.Drawing.Point(228, 1)
        Label521.Name = "Label521"
        Label521.Size = New System.Drawing.Size(217, 33)
        Label521.TabIndex = 3
        Label521.Text = "dP"
        Label521.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label522
        '
        Label522.Dock = System.Windows.Forms.DockStyle.Fill
        Label522.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label522.Location = New System.Drawing.Point(4, 1)
        Label522.Name = "Label522"
        Label522.Size = New System.Drawing.Size(217, 33)
        Label522.TabIndex = 2
        Label522.Text = "dI"
        Label522.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label523
        '
        Label523.Dock = System.Windows.Forms.DockStyle.Fill
        Label523.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label523.Location = New System.Drawing.Point(676, 1)
        Label523.Name = "Label523"
        Label523.Size = New System.Drawing.Size(220, 33)
        Label523.TabIndex = 8
        Label523.Text = "Qc23"
        Label523.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_Qc23_Val
        '
        Lbl_Chn23_Qc23_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_Qc23_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn23_Qc23_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn23_Qc23_Val.Name = "Lbl_Chn23_Qc23_Val"
        Lbl_Chn23_Qc23_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn23_Qc23_Val.TabIndex = 9
        Lbl_Chn23_Qc23_Val.Text = "0.0 KVArh"
        Lbl_Chn23_Qc23_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label525
        '
        Label525.BackColor = System.Drawing.Color.LightSteelBlue
        Label525.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label525.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label525.Location = New System.Drawing.Point(19, 186)
        Label525.Margin = New System.Windows.Forms.Padding(3)
        Label525.Name = "Label525"
        Label525.Size = New System.Drawing.Size(900, 25)
        Label525.TabIndex = 28
        Label525.Text = "Channel 23"
        Label525.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel51
        '
        TableLayoutPanel51.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel51.ColumnCount = 7
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel51.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel51.Controls.Add(Lbl_Chn23_P_Val, 2, 1)
        TableLayoutPanel51.Controls.Add(Lbl_Chn23_I_Val, 1, 1)
        TableLayoutPanel51.Controls.Add(Lbl_Chn23_V_Val, 0, 1)
        TableLayoutPanel51.Controls.Add(Label529, 2, 0)
        TableLayoutPanel51.Controls.Add(Lbl_Chn23_I_Cap, 1, 0)
        TableLayoutPanel51.Controls.Add(Lbl_Chn23_V_Cap, 0, 0)
        TableLayoutPanel51.Controls.Add(Label532, 3, 0)
        TableLayoutPanel51.Controls.Add(Label533, 4, 0)
        TableLayoutPanel51.Controls.Add(Label534, 5, 0)
        TableLayoutPanel51.Controls.Add(Label535, 6, 0)
        TableLayoutPanel51.Controls.Add(Lbl_Chn23_Q_Val, 3, 1)
        TableLayoutPanel51.Controls.Add(Lbl_Chn23_S_Val, 4, 1)
        TableLayoutPanel51.Controls.Add(Lbl_Chn23_PF_Val, 5, 1)
        TableLayoutPanel51.Controls.Add(Lbl_Chn23_Tn_Val, 6, 1)
        TableLayoutPanel51.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel51.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel51.Name = "TableLayoutPanel51"
        TableLayoutPanel51.RowCount = 2
        TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel51.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel51.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel51.TabIndex = 26
        '
        'Lbl_Chn23_P_Val
        '
        Lbl_Chn23_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn23_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn23_P_Val.Name = "Lbl_Chn23_P_Val"
        Lbl_Chn23_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn23_P_Val.TabIndex = 7
        Lbl_Chn23_P_Val.Text = "0.0 kW"
        Lbl_Chn23_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_I_Val
        '
        Lbl_Chn23_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn23_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn23_I_Val.Name = "Lbl_Chn23_I_Val"
        Lbl_Chn23_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn23_I_Val.TabIndex = 6
        Lbl_Chn23_I_Val.Text = "0.0 A"
        Lbl_Chn23_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_V_Val
        '
        Lbl_Chn23_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn23_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn23_V_Val.Name = "Lbl_Chn23_V_Val"
        Lbl_Chn23_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn23_V_Val.TabIndex = 5
        Lbl_Chn23_V_Val.Tag = ""
        Lbl_Chn23_V_Val.Text = "0.0 V"
        Lbl_Chn23_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label529
        '
        Label529.Dock = System.Windows.Forms.DockStyle.Fill
        Label529.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label529.Location = New System.Drawing.Point(260, 1)
        Label529.Name = "Label529"
        Label529.Size = New System.Drawing.Size(121, 33)
        Label529.TabIndex = 4
        Label529.Text = "Active Power (P)"
        Label529.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_I_Cap
        '
        Lbl_Chn23_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn23_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn23_I_Cap.Name = "Lbl_Chn23_I_Cap"
        Lbl_Chn23_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn23_I_Cap.TabIndex = 3
        Lbl_Chn23_I_Cap.Text = "I RMS"
        Lbl_Chn23_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_V_Cap
        '
        Lbl_Chn23_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn23_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn23_V_Cap.Name = "Lbl_Chn23_V_Cap"
        Lbl_Chn23_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn23_V_Cap.TabIndex = 2
        Lbl_Chn23_V_Cap.Text = "V-1"
        Lbl_Chn23_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label532
        '
        Label532.Dock = System.Windows.Forms.DockStyle.Fill
        Label532.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label532.Location = New System.Drawing.Point(388, 1)
        Label532.Name = "Label532"
        Label532.Size = New System.Drawing.Size(121, 33)
        Label532.TabIndex = 8
        Label532.Text = "Reactive Power (Q)"
        Label532.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label533
        '
        Label533.Dock = System.Windows.Forms.DockStyle.Fill
        Label533.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label533.Location = New System.Drawing.Point(516, 1)
        Label533.Name = "Label533"
        Label533.Size = New System.Drawing.Size(121, 33)
        Label533.TabIndex = 9
        Label533.Text = "Apparent Power (S)"
        Label533.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label534
        '
        Label534.Dock = System.Windows.Forms.DockStyle.Fill
        Label534.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label534.Location = New System.Drawing.Point(644, 1)
        Label534.Name = "Label534"
        Label534.Size = New System.Drawing.Size(121, 33)
        Label534.TabIndex = 10
        Label534.Text = "Power Factor (PF)"
        Label534.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label535
        '
        Label535.Dock = System.Windows.Forms.DockStyle.Fill
        Label535.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label535.Location = New System.Drawing.Point(772, 1)
        Label535.Name = "Label535"
        Label535.Size = New System.Drawing.Size(124, 33)
        Label535.TabIndex = 11
        Label535.Text = "Tangent (Tn)"
        Label535.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_Q_Val
        '
        Lbl_Chn23_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn23_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn23_Q_Val.Name = "Lbl_Chn23_Q_Val"
        Lbl_Chn23_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn23_Q_Val.TabIndex = 12
        Lbl_Chn23_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn23_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_S_Val
        '
        Lbl_Chn23_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn23_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn23_S_Val.Name = "Lbl_Chn23_S_Val"
        Lbl_Chn23_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn23_S_Val.TabIndex = 13
        Lbl_Chn23_S_Val.Text = "0.0 kVA"
        Lbl_Chn23_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_PF_Val
        '
        Lbl_Chn23_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn23_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn23_PF_Val.Name = "Lbl_Chn23_PF_Val"
        Lbl_Chn23_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn23_PF_Val.TabIndex = 14
        Lbl_Chn23_PF_Val.Text = "0.000"
        Lbl_Chn23_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn23_Tn_Val
        '
        Lbl_Chn23_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn23_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn23_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn23_Tn_Val.Name = "Lbl_Chn23_Tn_Val"
        Lbl_Chn23_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn23_Tn_Val.TabIndex = 15
        Lbl_Chn23_Tn_Val.Text = "0.0 %"
        Lbl_Chn23_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_23_1
        '
        Lbl_Channel_23_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_23_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_23_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_23_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_23_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_23_1.Name = "Lbl_Channel_23_1"
        Lbl_Channel_23_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_23_1.TabIndex = 27
        Lbl_Channel_23_1.Text = "Channel 23"
        Lbl_Channel_23_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel24
        '
        TabPg_Channel24.Controls.Add(TableLayoutPanel52)
        TabPg_Channel24.Controls.Add(Label549)
        TabPg_Channel24.Controls.Add(TableLayoutPanel53)
        TabPg_Channel24.Controls.Add(Lbl_Channel_24_1)
        TabPg_Channel24.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel24.Name = "TabPg_Channel24"
        TabPg_Channel24.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel24.TabIndex = 23
        TabPg_Channel24.Text = "Channel 24"
        TabPg_Channel24.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel52
        '
        TableLayoutPanel52.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel52.ColumnCount = 4
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel52.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel52.Controls.Add(Lbl_Chn24_Pi24_Val, 2, 1)
        TableLayoutPanel52.Controls.Add(Lbl_Chn24_dP_Val, 1, 1)
        TableLayoutPanel52.Controls.Add(Lbl_Chn24_dI_Val, 0, 1)
        TableLayoutPanel52.Controls.Add(Label544, 2, 0)
        TableLayoutPanel52.Controls.Add(Label545, 1, 0)
        TableLayoutPanel52.Controls.Add(Label546, 0, 0)
        TableLayoutPanel52.Controls.Add(Label547, 3, 0)
        TableLayoutPanel52.Controls.Add(Lbl_Chn24_Qc24_Val, 3, 1)
        TableLayoutPanel52.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel52.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel52.Name = "TableLayoutPanel52"
        TableLayoutPanel52.RowCount = 2
        TableLayoutPanel52.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel52.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel52.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel52.TabIndex = 29
        '
        'Lbl_Chn24_Pi24_Val
        '
        Lbl_Chn24_Pi24_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_Pi24_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn24_Pi24_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn24_Pi24_Val.Name = "Lbl_Chn24_Pi24_Val"
        Lbl_Chn24_Pi24_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn24_Pi24_Val.TabIndex = 7
        Lbl_Chn24_Pi24_Val.Text = "0.0 kWh"
        Lbl_Chn24_Pi24_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_dP_Val
        '
        Lbl_Chn24_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn24_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn24_dP_Val.Name = "Lbl_Chn24_dP_Val"
        Lbl_Chn24_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn24_dP_Val.TabIndex = 6
        Lbl_Chn24_dP_Val.Text = "0.0 kW"
        Lbl_Chn24_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_dI_Val
        '
        Lbl_Chn24_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn24_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn24_dI_Val.Name = "Lbl_Chn24_dI_Val"
        Lbl_Chn24_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn24_dI_Val.TabIndex = 5
        Lbl_Chn24_dI_Val.Tag = ""
        Lbl_Chn24_dI_Val.Text = "0.0 A"
        Lbl_Chn24_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label544
        '
        Label544.Dock = System.Windows.Forms.DockStyle.Fill
        Label544.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label544.Location = New System.Drawing.Point(452, 1)
        Label544.Name = "Label544"
        Label544.Size = New System.Drawing.Size(217, 33)
        Label544.TabIndex = 4
        Label544.Text = "Pi24"
        Label544.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label545
        '
        Label545.Dock = System.Windows.Forms.DockStyle.Fill
        Label545.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label545.Location = New System.Drawing.Point(228, 1)
        Label545.Name = "Label545"
        Label545.Size = New System.Drawing.Size(217, 33)
        Label545.TabIndex = 3
        Label545.Text = "dP"
        Label545.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label546
        '
        Label546.Dock = System.Windows.Forms.DockStyle.Fill
        Label546.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label546.Location = New System.Drawing.Point(4, 1)
        Label546.Name = "Label546"
        Label546.Size = New System.Drawing.Size(217, 33)
        Label546.TabIndex = 2
        Label546.Text = "dI"
        Label546.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label547
        '
        Label547.Dock = System.Windows.Forms.DockStyle.Fill
        Label547.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label547.Location = New System.Drawing.Point(676, 1)
        Label547.Name = "Label547"
        Label547.Size = New System.Drawing.Size(220, 33)
        Label547.TabIndex = 8
        Label547.Text = "Qc24"
        Label547.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_Qc24_Val
        '
        Lbl_Chn24_Qc24_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_Qc24_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn24_Qc24_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn24_Qc24_Val.Name = "Lbl_Chn24_Qc24_Val"
        Lbl_Chn24_Qc24_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn24_Qc24_Val.TabIndex = 9
        Lbl_Chn24_Qc24_Val.Text = "0.0 KVArh"
        Lbl_Chn24_Qc24_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label549
        '
        Label549.BackColor = System.Drawing.Color.LightSteelBlue
        Label549.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label549.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label549.Location = New System.Drawing.Point(19, 186)
        Label549.Margin = New System.Windows.Forms.Padding(3)
        Label549.Name = "Label549"
        Label549.Size = New System.Drawing.Size(900, 25)
        Label549.TabIndex = 28
        Label549.Text = "Channel 24"
        Label549.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel53
        '
        TableLayoutPanel53.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel53.ColumnCount = 7
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel53.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel53.Controls.Add(Lbl_Chn24_P_Val, 2, 1)
        TableLayoutPanel53.Controls.Add(Lbl_Chn24_I_Val, 1, 1)
        TableLayoutPanel53.Controls.Add(Lbl_Chn24_V_Val, 0, 1)
        TableLayoutPanel53.Controls.Add(Label553, 2, 0)
        TableLayoutPanel53.Controls.Add(Lbl_Chn24_I_Cap, 1, 0)
        TableLayoutPanel53.Controls.Add(Lbl_Chn24_V_Cap, 0, 0)
        TableLayoutPanel53.Controls.Add(Label556, 3, 0)
        TableLayoutPanel53.Controls.Add(Label557, 4, 0)
        TableLayoutPanel53.Controls.Add(Label558, 5, 0)
        TableLayoutPanel53.Controls.Add(Label559, 6, 0)
        TableLayoutPanel53.Controls.Add(Lbl_Chn24_Q_Val, 3, 1)
        TableLayoutPanel53.Controls.Add(Lbl_Chn24_S_Val, 4, 1)
        TableLayoutPanel53.Controls.Add(Lbl_Chn24_PF_Val, 5, 1)
        TableLayoutPanel53.Controls.Add(Lbl_Chn24_Tn_Val, 6, 1)
        TableLayoutPanel53.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel53.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel53.Name = "TableLayoutPanel53"
        TableLayoutPanel53.RowCount = 2
        TableLayoutPanel53.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel53.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel53.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel53.TabIndex = 26
        '
        'Lbl_Chn24_P_Val
        '
        Lbl_Chn24_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn24_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn24_P_Val.Name = "Lbl_Chn24_P_Val"
        Lbl_Chn24_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn24_P_Val.TabIndex = 7
        Lbl_Chn24_P_Val.Text = "0.0 kW"
        Lbl_Chn24_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_I_Val
        '
        Lbl_Chn24_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn24_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn24_I_Val.Name = "Lbl_Chn24_I_Val"
        Lbl_Chn24_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn24_I_Val.TabIndex = 6
        Lbl_Chn24_I_Val.Text = "0.0 A"
        Lbl_Chn24_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_V_Val
        '
        Lbl_Chn24_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn24_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn24_V_Val.Name = "Lbl_Chn24_V_Val"
        Lbl_Chn24_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn24_V_Val.TabIndex = 5
        Lbl_Chn24_V_Val.Tag = ""
        Lbl_Chn24_V_Val.Text = "0.0 V"
        Lbl_Chn24_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label553
        '
        Label553.Dock = System.Windows.Forms.DockStyle.Fill
        Label553.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label553.Location = New System.Drawing.Point(260, 1)
        Label553.Name = "Label553"
        Label553.Size = New System.Drawing.Size(121, 33)
        Label553.TabIndex = 4
        Label553.Text = "Active Power (P)"
        Label553.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_I_Cap
        '
        Lbl_Chn24_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn24_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn24_I_Cap.Name = "Lbl_Chn24_I_Cap"
        Lbl_Chn24_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn24_I_Cap.TabIndex = 3
        Lbl_Chn24_I_Cap.Text = "I RMS"
        Lbl_Chn24_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_V_Cap
        '
        Lbl_Chn24_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn24_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn24_V_Cap.Name = "Lbl_Chn24_V_Cap"
        Lbl_Chn24_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn24_V_Cap.TabIndex = 2
        Lbl_Chn24_V_Cap.Text = "V-1"
        Lbl_Chn24_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label556
        '
        Label556.Dock = System.Windows.Forms.DockStyle.Fill
        Label556.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label556.Location = New System.Drawing.Point(388, 1)
        Label556.Name = "Label556"
        Label556.Size = New System.Drawing.Size(121, 33)
        Label556.TabIndex = 8
        Label556.Text = "Reactive Power (Q)"
        Label556.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label557
        '
        Label557.Dock = System.Windows.Forms.DockStyle.Fill
        Label557.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label557.Location = New System.Drawing.Point(516, 1)
        Label557.Name = "Label557"
        Label557.Size = New System.Drawing.Size(121, 33)
        Label557.TabIndex = 9
        Label557.Text = "Apparent Power (S)"
        Label557.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label558
        '
        Label558.Dock = System.Windows.Forms.DockStyle.Fill
        Label558.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label558.Location = New System.Drawing.Point(644, 1)
        Label558.Name = "Label558"
        Label558.Size = New System.Drawing.Size(121, 33)
        Label558.TabIndex = 10
        Label558.Text = "Power Factor (PF)"
        Label558.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label559
        '
        Label559.Dock = System.Windows.Forms.DockStyle.Fill
        Label559.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label559.Location = New System.Drawing.Point(772, 1)
        Label559.Name = "Label559"
        Label559.Size = New System.Drawing.Size(124, 33)
        Label559.TabIndex = 11
        Label559.Text = "Tangent (Tn)"
        Label559.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_Q_Val
        '
        Lbl_Chn24_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn24_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn24_Q_Val.Name = "Lbl_Chn24_Q_Val"
        Lbl_Chn24_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn24_Q_Val.TabIndex = 12
        Lbl_Chn24_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn24_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_S_Val
        '
        Lbl_Chn24_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn24_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn24_S_Val.Name = "Lbl_Chn24_S_Val"
        Lbl_Chn24_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn24_S_Val.TabIndex = 13
        Lbl_Chn24_S_Val.Text = "0.0 kVA"
        Lbl_Chn24_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_PF_Val
        '
        Lbl_Chn24_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn24_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn24_PF_Val.Name = "Lbl_Chn24_PF_Val"
        Lbl_Chn24_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn24_PF_Val.TabIndex = 14
        Lbl_Chn24_PF_Val.Text = "0.000"
        Lbl_Chn24_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn24_Tn_Val
        '
        Lbl_Chn24_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn24_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn24_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn24_Tn_Val.Name = "Lbl_Chn24_Tn_Val"
        Lbl_Chn24_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn24_Tn_Val.TabIndex = 15
        Lbl_Chn24_Tn_Val.Text = "0.0 %"
        Lbl_Chn24_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_24_1
        '
        Lbl_Channel_24_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_24_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_24_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_24_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_24_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_24_1.Name = "Lbl_Channel_24_1"
        Lbl_Channel_24_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_24_1.TabIndex = 27
        Lbl_Channel_24_1.Text = "Channel 24"
        Lbl_Channel_24_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        '
        'TabPg_Channel25
        '
        TabPg_Channel25.Controls.Add(TableLayoutPanel54)
        TabPg_Channel25.Controls.Add(Label573)
        TabPg_Channel25.Controls.Add(TableLayoutPanel55)
        TabPg_Channel25.Controls.Add(Lbl_Channel_25_1)
        TabPg_Channel25.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel25.Name = "TabPg_Channel25"
        TabPg_Channel25.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel25.TabIndex = 24
        TabPg_Channel25.Text = "Channel 25"
        TabPg_Channel25.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel54
        '
        TableLayoutPanel54.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel54.ColumnCount = 4
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel54.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel54.Controls.Add(Lbl_Chn25_Pi25_Val, 2, 1)
        TableLayoutPanel54.Controls.Add(Lbl_Chn25_dP_Val, 1, 1)
        TableLayoutPanel54.Controls.Add(Lbl_Chn25_dI_Val, 0, 1)
        TableLayoutPanel54.Controls.Add(Label568, 2, 0)
        TableLayoutPanel54.Controls.Add(Label569, 1, 0)
        TableLayoutPanel54.Controls.Add(Label570, 0, 0)
        TableLayoutPanel54.Controls.Add(Label571, 3, 0)
        TableLayoutPanel54.Controls.Add(Lbl_Chn25_Qc25_Val, 3, 1)
        TableLayoutPanel54.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel54.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel54.Name = "TableLayoutPanel54"
        TableLayoutPanel54.RowCount = 2
        TableLayoutPanel54.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel54.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel54.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel54.TabIndex = 29
        '
        'Lbl_Chn25_Pi25_Val
        '
        Lbl_Chn25_Pi25_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_Pi25_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn25_Pi25_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn25_Pi25_Val.Name = "Lbl_Chn25_Pi25_Val"
        Lbl_Chn25_Pi25_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn25_Pi25_Val.TabIndex = 7
        Lbl_Chn25_Pi25_Val.Text = "0.0 kWh"
        Lbl_Chn25_Pi25_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_dP_Val
        '
        Lbl_Chn25_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn25_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn25_dP_Val.Name = "Lbl_Chn25_dP_Val"
        Lbl_Chn25_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn25_dP_Val.TabIndex = 6
        Lbl_Chn25_dP_Val.Text = "0.0 kW"
        Lbl_Chn25_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_dI_Val
        '
        Lbl_Chn25_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn25_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn25_dI_Val.Name = "Lbl_Chn25_dI_Val"
        Lbl_Chn25_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn25_dI_Val.TabIndex = 5
        Lbl_Chn25_dI_Val.Tag = ""
        Lbl_Chn25_dI_Val.Text = "0.0 A"
        Lbl_Chn25_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label568
        '
        Label568.Dock = System.Windows.Forms.DockStyle.Fill
        Label568.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label568.Location = New System.Drawing.Point(452, 1)
        Label568.Name = "Label568"
        Label568.Size = New System.Drawing.Size(217, 33)
        Label568.TabIndex = 4
        Label568.Text = "Pi25"
        Label568.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label569
        '
        Label569.Dock = System.Windows.Forms.DockStyle.Fill
        Label569.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label569.Location = New System.Drawing.Point(228, 1)
        Label569.Name = "Label569"
        Label569.Size = New System.Drawing.Size(217, 33)
        Label569.TabIndex = 3
        Label569.Text = "dP"
        Label569.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label570
        '
        Label570.Dock = System.Windows.Forms.DockStyle.Fill
        Label570.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label570.Location = New System.Drawing.Point(4, 1)
        Label570.Name = "Label570"
        Label570.Size = New System.Drawing.Size(217, 33)
        Label570.TabIndex = 2
        Label570.Text = "dI"
        Label570.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label571
        '
        Label571.Dock = System.Windows.Forms.DockStyle.Fill
        Label571.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label571.Location = New System.Drawing.Point(676, 1)
        Label571.Name = "Label571"
        Label571.Size = New System.Drawing.Size(220, 33)
        Label571.TabIndex = 8
        Label571.Text = "Qc25"
        Label571.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_Qc25_Val
        '
        Lbl_Chn25_Qc25_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_Qc25_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn25_Qc25_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn25_Qc25_Val.Name = "Lbl_Chn25_Qc25_Val"
        Lbl_Chn25_Qc25_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn25_Qc25_Val.TabIndex = 9
        Lbl_Chn25_Qc25_Val.Text = "0.0 KVArh"
        Lbl_Chn25_Qc25_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label573
        '
        Label573.BackColor = System.Drawing.Color.LightSteelBlue
        Label573.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label573.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label573.Location = New System.Drawing.Point(19, 186)
        Label573.Margin = New System.Windows.Forms.Padding(3)
        Label573.Name = "Label573"
        Label573.Size = New System.Drawing.Size(900, 25)
        Label573.TabIndex = 28
        Label573.Text = "Channel 25"
        Label573.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel55
        '
        TableLayoutPanel55.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel55.ColumnCount = 7
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel55.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel55.Controls.Add(Lbl_Chn25_P_Val, 2, 1)
        TableLayoutPanel55.Controls.Add(Lbl_Chn25_I_Val, 1, 1)
        TableLayoutPanel55.Controls.Add(Lbl_Chn25_V_Val, 0, 1)
        TableLayoutPanel55.Controls.Add(Label577, 2, 0)
        TableLayoutPanel55.Controls.Add(Lbl_Chn25_I_Cap, 1, 0)
        TableLayoutPanel55.Controls.Add(Lbl_Chn25_V_Cap, 0, 0)
        TableLayoutPanel55.Controls.Add(Label580, 3, 0)
        TableLayoutPanel55.Controls.Add(Label581, 4, 0)
        TableLayoutPanel55.Controls.Add(Label582, 5, 0)
        TableLayoutPanel55.Controls.Add(Label583, 6, 0)
        TableLayoutPanel55.Controls.Add(Lbl_Chn25_Q_Val, 3, 1)
        TableLayoutPanel55.Controls.Add(Lbl_Chn25_S_Val, 4, 1)
        TableLayoutPanel55.Controls.Add(Lbl_Chn25_PF_Val, 5, 1)
        TableLayoutPanel55.Controls.Add(Lbl_Chn25_Tn_Val, 6, 1)
        TableLayoutPanel55.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel55.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel55.Name = "TableLayoutPanel55"
        TableLayoutPanel55.RowCount = 2
        TableLayoutPanel55.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel55.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel55.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel55.TabIndex = 26
        '
        'Lbl_Chn25_P_Val
        '
        Lbl_Chn25_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn25_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn25_P_Val.Name = "Lbl_Chn25_P_Val"
        Lbl_Chn25_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn25_P_Val.TabIndex = 7
        Lbl_Chn25_P_Val.Text = "0.0 kW"
        Lbl_Chn25_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_I_Val
        '
        Lbl_Chn25_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn25_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn25_I_Val.Name = "Lbl_Chn25_I_Val"
        Lbl_Chn25_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn25_I_Val.TabIndex = 6
        Lbl_Chn25_I_Val.Text = "0.0 A"
        Lbl_Chn25_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_V_Val
        '
        Lbl_Chn25_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn25_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn25_V_Val.Name = "Lbl_Chn25_V_Val"
        Lbl_Chn25_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn25_V_Val.TabIndex = 5
        Lbl_Chn25_V_Val.Tag = ""
        Lbl_Chn25_V_Val.Text = "0.0 V"
        Lbl_Chn25_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label577
        '
        Label577.Dock = System.Windows.Forms.DockStyle.Fill
        Label577.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label577.Location = New System.Drawing.Point(260, 1)
        Label577.Name = "Label577"
        Label577.Size = New System.Drawing.Size(121, 33)
        Label577.TabIndex = 4
        Label577.Text = "Active Power (P)"
        Label577.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_I_Cap
        '
        Lbl_Chn25_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn25_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn25_I_Cap.Name = "Lbl_Chn25_I_Cap"
        Lbl_Chn25_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn25_I_Cap.TabIndex = 3
        Lbl_Chn25_I_Cap.Text = "I RMS"
        Lbl_Chn25_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_V_Cap
        '
        Lbl_Chn25_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn25_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn25_V_Cap.Name = "Lbl_Chn25_V_Cap"
        Lbl_Chn25_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn25_V_Cap.TabIndex = 2
        Lbl_Chn25_V_Cap.Text = "V-1"
        Lbl_Chn25_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label580
        '
        Label580.Dock = System.Windows.Forms.DockStyle.Fill
        Label580.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label580.Location = New System.Drawing.Point(388, 1)
        Label580.Name = "Label580"
        Label580.Size = New System.Drawing.Size(121, 33)
        Label580.TabIndex = 8
        Label580.Text = "Reactive Power (Q)"
        Label580.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label581
        '
        Label581.Dock = System.Windows.Forms.DockStyle.Fill
        Label581.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label581.Location = New System.Drawing.Point(516, 1)
        Label581.Name = "Label581"
        Label581.Size = New System.Drawing.Size(121, 33)
        Label581.TabIndex = 9
        Label581.Text = "Apparent Power (S)"
        Label581.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label582
        '
        Label582.Dock = System.Windows.Forms.DockStyle.Fill
        Label582.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label582.Location = New System.Drawing.Point(644, 1)
        Label582.Name = "Label582"
        Label582.Size = New System.Drawing.Size(121, 33)
        Label582.TabIndex = 10
        Label582.Text = "Power Factor (PF)"
        Label582.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label583
        '
        Label583.Dock = System.Windows.Forms.DockStyle.Fill
        Label583.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label583.Location = New System.Drawing.Point(772, 1)
        Label583.Name = "Label583"
        Label583.Size = New System.Drawing.Size(124, 33)
        Label583.TabIndex = 11
        Label583.Text = "Tangent (Tn)"
        Label583.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_Q_Val
        '
        Lbl_Chn25_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn25_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn25_Q_Val.Name = "Lbl_Chn25_Q_Val"
        Lbl_Chn25_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn25_Q_Val.TabIndex = 12
        Lbl_Chn25_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn25_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_S_Val
        '
        Lbl_Chn25_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn25_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn25_S_Val.Name = "Lbl_Chn25_S_Val"
        Lbl_Chn25_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn25_S_Val.TabIndex = 13
        Lbl_Chn25_S_Val.Text = "0.0 kVA"
        Lbl_Chn25_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_PF_Val
        '
        Lbl_Chn25_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn25_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn25_PF_Val.Name = "Lbl_Chn25_PF_Val"
        Lbl_Chn25_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn25_PF_Val.TabIndex = 14
        Lbl_Chn25_PF_Val.Text = "0.000"
        Lbl_Chn25_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn25_Tn_Val
        '
        Lbl_Chn25_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn25_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn25_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn25_Tn_Val.Name = "Lbl_Chn25_Tn_Val"
        Lbl_Chn25_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn25_Tn_Val.TabIndex = 15
        Lbl_Chn25_Tn_Val.Text = "0.0 %"
        Lbl_Chn25_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_25_1
        '
        Lbl_Channel_25_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_25_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_25_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_25_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_25_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_25_1.Name = "Lbl_Channel_25_1"
        Lbl_Channel_25_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_25_1.TabIndex = 27
        Lbl_Channel_25_1.Text = "Channel 25"
        Lbl_Channel_25_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel26
        '
        Me.TabPg_Channel26.Controls.Add(Me.TableLayoutPanel56)
        Me.TabPg_Channel26.Controls.Add(Me.Label597)
        Me.TabPg_Channel26.Controls.Add(Me.TableLayoutPanel57)
        Me.TabPg_Channel26.Controls.Add(Me.Lbl_Channel_26_1)
        Me.TabPg_Channel26.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel26.Name = "TabPg_Channel26"
        Me.TabPg_Channel26.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel26.TabIndex = 26
        Me.TabPg_Channel26.Text = "Channel 26"
        Me.TabPg_Channel26.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel56
        '
        Me.TableLayoutPanel56.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel56.ColumnCount = 4
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel56.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel56.Controls.Add(Me.Lbl_Chn26_Pi26_Val, 2, 1)
        Me.TableLayoutPanel56.Controls.Add(Me.Lbl_Chn26_dP_Val, 1, 1)
        Me.TableLayoutPanel56.Controls.Add(Me.Lbl_Chn26_dI_Val, 0, 1)
        Me.TableLayoutPanel56.Controls.Add(Me.Label592, 2, 0)
        Me.TableLayoutPanel56.Controls.Add(Me.Label593, 1, 0)
        Me.TableLayoutPanel56.Controls.Add(Me.Label594, 0, 0)
        Me.TableLayoutPanel56.Controls.Add(Me.Label595, 3, 0)
        Me.TableLayoutPanel56.Controls.Add(Me.Lbl_Chn26_Qc26_Val, 3, 1)
        Me.TableLayoutPanel56.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel56.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel56.Name = "TableLayoutPanel56"
        Me.TableLayoutPanel56.RowCount = 2
        Me.TableLayoutPanel56.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel56.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel56.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel56.TabIndex = 29
        '
        'Lbl_Chn26_Pi26_Val
        '
        Me.Lbl_Chn26_Pi26_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_Pi26_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn26_Pi26_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn26_Pi26_Val.Name = "Lbl_Chn26_Pi26_Val"

    End Sub

End Class
End Namespace
