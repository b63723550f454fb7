Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Lbl_Chn10_V_Cap.TabIndex = 2
        Lbl_Chn10_V_Cap.Text = "V-1"
        Lbl_Chn10_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label217
        '
        Label217.Dock = System.Windows.Forms.DockStyle.Fill
        Label217.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label217.Location = New System.Drawing.Point(388, 1)
        Label217.Name = "Label217"
        Label217.Size = New System.Drawing.Size(121, 33)
        Label217.TabIndex = 8
        Label217.Text = "Reactive Power (Q)"
        Label217.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label218
        '
        Label218.Dock = System.Windows.Forms.DockStyle.Fill
        Label218.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label218.Location = New System.Drawing.Point(516, 1)
        Label218.Name = "Label218"
        Label218.Size = New System.Drawing.Size(121, 33)
        Label218.TabIndex = 9
        Label218.Text = "Apparent Power (S)"
        Label218.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label219
        '
        Label219.Dock = System.Windows.Forms.DockStyle.Fill
        Label219.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label219.Location = New System.Drawing.Point(644, 1)
        Label219.Name = "Label219"
        Label219.Size = New System.Drawing.Size(121, 33)
        Label219.TabIndex = 10
        Label219.Text = "Power Factor (PF)"
        Label219.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label220
        '
        Label220.Dock = System.Windows.Forms.DockStyle.Fill
        Label220.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label220.Location = New System.Drawing.Point(772, 1)
        Label220.Name = "Label220"
        Label220.Size = New System.Drawing.Size(124, 33)
        Label220.TabIndex = 11
        Label220.Text = "Tangent (Tn)"
        Label220.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_Q_Val
        '
        Lbl_Chn10_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn10_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn10_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn10_Q_Val.Name = "Lbl_Chn10_Q_Val"
        Lbl_Chn10_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn10_Q_Val.TabIndex = 12
        Lbl_Chn10_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn10_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_S_Val
        '
        Lbl_Chn10_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn10_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn10_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn10_S_Val.Name = "Lbl_Chn10_S_Val"
        Lbl_Chn10_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn10_S_Val.TabIndex = 13
        Lbl_Chn10_S_Val.Text = "0.0 kVA"
        Lbl_Chn10_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_PF_Val
        '
        Lbl_Chn10_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn10_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn10_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn10_PF_Val.Name = "Lbl_Chn10_PF_Val"
        Lbl_Chn10_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn10_PF_Val.TabIndex = 14
        Lbl_Chn10_PF_Val.Text = "0.000"
        Lbl_Chn10_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_Tn_Val
        '
        Lbl_Chn10_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn10_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn10_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn10_Tn_Val.Name = "Lbl_Chn10_Tn_Val"
        Lbl_Chn10_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn10_Tn_Val.TabIndex = 15
        Lbl_Chn10_Tn_Val.Text = "0.0 %"
        Lbl_Chn10_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_10_1
        '
        Lbl_Channel_10_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_10_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_10_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_10_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_10_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_10_1.Name = "Lbl_Channel_10_1"
        Lbl_Channel_10_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_10_1.TabIndex = 23
        Lbl_Channel_10_1.Text = "Channel 10"
        Lbl_Channel_10_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel11
        '
        TabPg_Channel11.Controls.Add(TableLayoutPanel26)
        TabPg_Channel11.Controls.Add(Label234)
        TabPg_Channel11.Controls.Add(TableLayoutPanel27)
        TabPg_Channel11.Controls.Add(Lbl_Channel_11_1)
        TabPg_Channel11.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel11.Name = "TabPg_Channel11"
        TabPg_Channel11.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel11.TabIndex = 10
        TabPg_Channel11.Text = "Channel 11"
        TabPg_Channel11.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel26
        '
        TableLayoutPanel26.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel26.ColumnCount = 4
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel26.Controls.Add(Lbl_Chn11_Pi11_Val, 2, 1)
        TableLayoutPanel26.Controls.Add(Lbl_Chn11_dP_Val, 1, 1)
        TableLayoutPanel26.Controls.Add(Lbl_Chn11_dI_Val, 0, 1)
        TableLayoutPanel26.Controls.Add(Label229, 2, 0)
        TableLayoutPanel26.Controls.Add(Label230, 1, 0)
        TableLayoutPanel26.Controls.Add(Label231, 0, 0)
        TableLayoutPanel26.Controls.Add(Label232, 3, 0)
        TableLayoutPanel26.Controls.Add(Lbl_Chn11_Qc11_Val, 3, 1)
        TableLayoutPanel26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel26.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel26.Name = "TableLayoutPanel26"
        TableLayoutPanel26.RowCount = 2
        TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel26.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel26.TabIndex = 25
        '
        'Lbl_Chn11_Pi11_Val
        '
        Lbl_Chn11_Pi11_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_Pi11_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn11_Pi11_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn11_Pi11_Val.Name = "Lbl_Chn11_Pi11_Val"
        Lbl_Chn11_Pi11_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn11_Pi11_Val.TabIndex = 7
        Lbl_Chn11_Pi11_Val.Text = "0.0 kWh"
        Lbl_Chn11_Pi11_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_dP_Val
        '
        Lbl_Chn11_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn11_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn11_dP_Val.Name = "Lbl_Chn11_dP_Val"
        Lbl_Chn11_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn11_dP_Val.TabIndex = 6
        Lbl_Chn11_dP_Val.Text = "0.0 kW"
        Lbl_Chn11_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_dI_Val
        '
        Lbl_Chn11_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn11_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn11_dI_Val.Name = "Lbl_Chn11_dI_Val"
        Lbl_Chn11_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn11_dI_Val.TabIndex = 5
        Lbl_Chn11_dI_Val.Tag = ""
        Lbl_Chn11_dI_Val.Text = "0.0 A"
        Lbl_Chn11_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label229
        '
        Label229.Dock = System.Windows.Forms.DockStyle.Fill
        Label229.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label229.Location = New System.Drawing.Point(452, 1)
        Label229.Name = "Label229"
        Label229.Size = New System.Drawing.Size(217, 33)
        Label229.TabIndex = 4
        Label229.Text = "Pi11"
        Label229.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label230
        '
        Label230.Dock = System.Windows.Forms.DockStyle.Fill
        Label230.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label230.Location = New System.Drawing.Point(228, 1)
        Label230.Name = "Label230"
        Label230.Size = New System.Drawing.Size(217, 33)
        Label230.TabIndex = 3
        Label230.Text = "dP"
        Label230.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label231
        '
        Label231.Dock = System.Windows.Forms.DockStyle.Fill
        Label231.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label231.Location = New System.Drawing.Point(4, 1)
        Label231.Name = "Label231"
        Label231.Size = New System.Drawing.Size(217, 33)
        Label231.TabIndex = 2
        Label231.Text = "dI"
        Label231.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label232
        '
        Label232.Dock = System.Windows.Forms.DockStyle.Fill
        Label232.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label232.Location = New System.Drawing.Point(676, 1)
        Label232.Name = "Label232"
        Label232.Size = New System.Drawing.Size(220, 33)
        Label232.TabIndex = 8
        Label232.Text = "Qc11"
        Label232.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_Qc11_Val
        '
        Lbl_Chn11_Qc11_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_Qc11_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn11_Qc11_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn11_Qc11_Val.Name = "Lbl_Chn11_Qc11_Val"
        Lbl_Chn11_Qc11_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn11_Qc11_Val.TabIndex = 9
        Lbl_Chn11_Qc11_Val.Text = "0.0 KVArh"
        Lbl_Chn11_Qc11_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label234
        '
        Label234.BackColor = System.Drawing.Color.LightSteelBlue
        Label234.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label234.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label234.Location = New System.Drawing.Point(19, 186)
        Label234.Margin = New System.Windows.Forms.Padding(3)
        Label234.Name = "Label234"
        Label234.Size = New System.Drawing.Size(900, 25)
        Label234.TabIndex = 24
        Label234.Text = "Channel 11"
        Label234.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel27
        '
        TableLayoutPanel27.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel27.ColumnCount = 7
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel27.Controls.Add(Lbl_Chn11_P_Val, 2, 1)
        TableLayoutPanel27.Controls.Add(Lbl_Chn11_I_Val, 1, 1)
        TableLayoutPanel27.Controls.Add(Lbl_Chn11_V_Val, 0, 1)
        TableLayoutPanel27.Controls.Add(Label238, 2, 0)
        TableLayoutPanel27.Controls.Add(Lbl_Chn11_I_Cap, 1, 0)
        TableLayoutPanel27.Controls.Add(Lbl_Chn11_V_Cap, 0, 0)
        TableLayoutPanel27.Controls.Add(Label241, 3, 0)
        TableLayoutPanel27.Controls.Add(Label242, 4, 0)
        TableLayoutPanel27.Controls.Add(Label243, 5, 0)
        TableLayoutPanel27.Controls.Add(Label244, 6, 0)
        TableLayoutPanel27.Controls.Add(Lbl_Chn11_Q_Val, 3, 1)
        TableLayoutPanel27.Controls.Add(Lbl_Chn11_S_Val, 4, 1)
        TableLayoutPanel27.Controls.Add(Lbl_Chn11_PF_Val, 5, 1)
        TableLayoutPanel27.Controls.Add(Lbl_Chn11_Tn_Val, 6, 1)
        TableLayoutPanel27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel27.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel27.Name = "TableLayoutPanel27"
        TableLayoutPanel27.RowCount = 2
        TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel27.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel27.TabIndex = 22
        '
        'Lbl_Chn11_P_Val
        '
        Lbl_Chn11_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn11_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn11_P_Val.Name = "Lbl_Chn11_P_Val"
        Lbl_Chn11_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn11_P_Val.TabIndex = 7
        Lbl_Chn11_P_Val.Text = "0.0 kW"
        Lbl_Chn11_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_I_Val
        '
        Lbl_Chn11_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn11_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn11_I_Val.Name = "Lbl_Chn11_I_Val"
        Lbl_Chn11_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn11_I_Val.TabIndex = 6
        Lbl_Chn11_I_Val.Text = "0.0 A"
        Lbl_Chn11_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_V_Val
        '
        Lbl_Chn11_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn11_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn11_V_Val.Name = "Lbl_Chn11_V_Val"
        Lbl_Chn11_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn11_V_Val.TabIndex = 5
        Lbl_Chn11_V_Val.Tag = ""
        Lbl_Chn11_V_Val.Text = "0.0 V"
        Lbl_Chn11_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label238
        '
        Label238.Dock = System.Windows.Forms.DockStyle.Fill
        Label238.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label238.Location = New System.Drawing.Point(260, 1)
        Label238.Name = "Label238"
        Label238.Size = New System.Drawing.Size(121, 33)
        Label238.TabIndex = 4
        Label238.Text = "Active Power (P)"
        Label238.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_I_Cap
        '
        Lbl_Chn11_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn11_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn11_I_Cap.Name = "Lbl_Chn11_I_Cap"
        Lbl_Chn11_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn11_I_Cap.TabIndex = 3
        Lbl_Chn11_I_Cap.Text = "I RMS"
        Lbl_Chn11_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_V_Cap
        '
        Lbl_Chn11_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn11_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn11_V_Cap.Name = "Lbl_Chn11_V_Cap"
        Lbl_Chn11_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn11_V_Cap.TabIndex = 2
        Lbl_Chn11_V_Cap.Text = "V-1"
        Lbl_Chn11_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label241
        '
        Label241.Dock = System.Windows.Forms.DockStyle.Fill
        Label241.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label241.Location = New System.Drawing.Point(388, 1)
        Label241.Name = "Label241"
        Label241.Size = New System.Drawing.Size(121, 33)
        Label241.TabIndex = 8
        Label241.Text = "Reactive Power (Q)"
        Label241.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label242
        '
        Label242.Dock = System.Windows.Forms.DockStyle.Fill
        Label242.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label242.Location = New System.Drawing.Point(516, 1)
        Label242.Name = "Label242"
        Label242.Size = New System.Drawing.Size(121, 33)
        Label242.TabIndex = 9
        Label242.Text = "Apparent Power (S)"
        Label242.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label243
        '
        Label243.Dock = System.Windows.Forms.DockStyle.Fill
        Label243.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label243.Location = New System.Drawing.Point(644, 1)
        Label243.Name = "Label243"
        Label243.Size = New System.Drawing.Size(121, 33)
        Label243.TabIndex = 10
        Label243.Text = "Power Factor (PF)"
        Label243.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label244
        '
        Label244.Dock = System.Windows.Forms.DockStyle.Fill
        Label244.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label244.Location = New System.Drawing.Point(772, 1)
        Label244.Name = "Label244"
        Label244.Size = New System.Drawing.Size(124, 33)
        Label244.TabIndex = 11
        Label244.Text = "Tangent (Tn)"
        Label244.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_Q_Val
        '
        Lbl_Chn11_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn11_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn11_Q_Val.Name = "Lbl_Chn11_Q_Val"
        Lbl_Chn11_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn11_Q_Val.TabIndex = 12
        Lbl_Chn11_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn11_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_S_Val
        '
        Lbl_Chn11_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn11_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn11_S_Val.Name = "Lbl_Chn11_S_Val"
        Lbl_Chn11_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn11_S_Val.TabIndex = 13
        Lbl_Chn11_S_Val.Text = "0.0 kVA"
        Lbl_Chn11_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_PF_Val
        '
        Lbl_Chn11_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn11_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn11_PF_Val.Name = "Lbl_Chn11_PF_Val"
        Lbl_Chn11_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn11_PF_Val.TabIndex = 14
        Lbl_Chn11_PF_Val.Text = "0.000"
        Lbl_Chn11_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn11_Tn_Val
        '
        Lbl_Chn11_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn11_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn11_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Lbl_Chn11_Tn_Val.Name = "Lbl_Chn11_Tn_Val"
        Lbl_Chn11_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Lbl_Chn11_Tn_Val.TabIndex = 15
        Lbl_Chn11_Tn_Val.Text = "0.0 %"
        Lbl_Chn11_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_11_1
        '
        Lbl_Channel_11_1.BackColor = System.Drawing.Color.LightSteelBlue
        Lbl_Channel_11_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Channel_11_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Channel_11_1.Location = New System.Drawing.Point(19, 22)
        Lbl_Channel_11_1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Channel_11_1.Name = "Lbl_Channel_11_1"
        Lbl_Channel_11_1.Size = New System.Drawing.Size(900, 25)
        Lbl_Channel_11_1.TabIndex = 23
        Lbl_Channel_11_1.Text = "Channel 11"
        Lbl_Channel_11_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel12
        '
        TabPg_Channel12.Controls.Add(TableLayoutPanel28)
        TabPg_Channel12.Controls.Add(Label258)
        TabPg_Channel12.Controls.Add(TableLayoutPanel29)
        TabPg_Channel12.Controls.Add(Lbl_Channel_12_1)
        TabPg_Channel12.Location = New System.Drawing.Point(4, 40)
        TabPg_Channel12.Name = "TabPg_Channel12"
        TabPg_Channel12.Size = New System.Drawing.Size(1220, 607)
        TabPg_Channel12.TabIndex = 11
        TabPg_Channel12.Text = "Channel 12"
        TabPg_Channel12.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel28
        '
        TableLayoutPanel28.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel28.ColumnCount = 4
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel28.Controls.Add(Lbl_Chn12_Pi12_Val, 2, 1)
        TableLayoutPanel28.Controls.Add(Lbl_Chn12_dP_Val, 1, 1)
        TableLayoutPanel28.Controls.Add(Lbl_Chn12_dI_Val, 0, 1)
        TableLayoutPanel28.Controls.Add(Label253, 2, 0)
        TableLayoutPanel28.Controls.Add(Label254, 1, 0)
        TableLayoutPanel28.Controls.Add(Label255, 0, 0)
        TableLayoutPanel28.Controls.Add(Label256, 3, 0)
        TableLayoutPanel28.Controls.Add(Lbl_Chn12_Qc12_Val, 3, 1)
        TableLayoutPanel28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel28.Location = New System.Drawing.Point(19, 217)
        TableLayoutPanel28.Name = "TableLayoutPanel28"
        TableLayoutPanel28.RowCount = 2
        TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel28.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel28.TabIndex = 25
        '
        'Lbl_Chn12_Pi12_Val
        '
        Lbl_Chn12_Pi12_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_Pi12_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn12_Pi12_Val.Location = New System.Drawing.Point(452, 35)
        Lbl_Chn12_Pi12_Val.Name = "Lbl_Chn12_Pi12_Val"
        Lbl_Chn12_Pi12_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn12_Pi12_Val.TabIndex = 7
        Lbl_Chn12_Pi12_Val.Text = "0.0 kWh"
        Lbl_Chn12_Pi12_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_dP_Val
        '
        Lbl_Chn12_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn12_dP_Val.Location = New System.Drawing.Point(228, 35)
        Lbl_Chn12_dP_Val.Name = "Lbl_Chn12_dP_Val"
        Lbl_Chn12_dP_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn12_dP_Val.TabIndex = 6
        Lbl_Chn12_dP_Val.Text = "0.0 kW"
        Lbl_Chn12_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_dI_Val
        '
        Lbl_Chn12_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn12_dI_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn12_dI_Val.Name = "Lbl_Chn12_dI_Val"
        Lbl_Chn12_dI_Val.Size = New System.Drawing.Size(217, 34)
        Lbl_Chn12_dI_Val.TabIndex = 5
        Lbl_Chn12_dI_Val.Tag = ""
        Lbl_Chn12_dI_Val.Text = "0.0 A"
        Lbl_Chn12_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label253
        '
        Label253.Dock = System.Windows.Forms.DockStyle.Fill
        Label253.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label253.Location = New System.Drawing.Point(452, 1)
        Label253.Name = "Label253"
        Label253.Size = New System.Drawing.Size(217, 33)
        Label253.TabIndex = 4
        Label253.Text = "Pi12"
        Label253.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label254
        '
        Label254.Dock = System.Windows.Forms.DockStyle.Fill
        Label254.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label254.Location = New System.Drawing.Point(228, 1)
        Label254.Name = "Label254"
        Label254.Size = New System.Drawing.Size(217, 33)
        Label254.TabIndex = 3
        Label254.Text = "dP"
        Label254.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label255
        '
        Label255.Dock = System.Windows.Forms.DockStyle.Fill
        Label255.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label255.Location = New System.Drawing.Point(4, 1)
        Label255.Name = "Label255"
        Label255.Size = New System.Drawing.Size(217, 33)
        Label255.TabIndex = 2
        Label255.Text = "dI"
        Label255.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label256
        '
        Label256.Dock = System.Windows.Forms.DockStyle.Fill
        Label256.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label256.Location = New System.Drawing.Point(676, 1)
        Label256.Name = "Label256"
        Label256.Size = New System.Drawing.Size(220, 33)
        Label256.TabIndex = 8
        Label256.Text = "Qc12"
        Label256.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_Qc12_Val
        '
        Lbl_Chn12_Qc12_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_Qc12_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn12_Qc12_Val.Location = New System.Drawing.Point(676, 35)
        Lbl_Chn12_Qc12_Val.Name = "Lbl_Chn12_Qc12_Val"
        Lbl_Chn12_Qc12_Val.Size = New System.Drawing.Size(220, 34)
        Lbl_Chn12_Qc12_Val.TabIndex = 9
        Lbl_Chn12_Qc12_Val.Text = "0.0 KVArh"
        Lbl_Chn12_Qc12_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label258
        '
        Label258.BackColor = System.Drawing.Color.LightSteelBlue
        Label258.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label258.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label258.Location = New System.Drawing.Point(19, 186)
        Label258.Margin = New System.Windows.Forms.Padding(3)
        Label258.Name = "Label258"
        Label258.Size = New System.Drawing.Size(900, 25)
        Label258.TabIndex = 24
        Label258.Text = "Channel 12"
        Label258.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel29
        '
        TableLayoutPanel29.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel29.ColumnCount = 7
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel29.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel29.Controls.Add(Lbl_Chn12_P_Val, 2, 1)
        TableLayoutPanel29.Controls.Add(Lbl_Chn12_I_Val, 1, 1)
        TableLayoutPanel29.Controls.Add(Lbl_Chn12_V_Val, 0, 1)
        TableLayoutPanel29.Controls.Add(Label262, 2, 0)
        TableLayoutPanel29.Controls.Add(Lbl_Chn12_I_Cap, 1, 0)
        TableLayoutPanel29.Controls.Add(Lbl_Chn12_V_Cap, 0, 0)
        TableLayoutPanel29.Controls.Add(Label265, 3, 0)
        TableLayoutPanel29.Controls.Add(Label266, 4, 0)
        TableLayoutPanel29.Controls.Add(Label267, 5, 0)
        TableLayoutPanel29.Controls.Add(Label268, 6, 0)
        TableLayoutPanel29.Controls.Add(Lbl_Chn12_Q_Val, 3, 1)
        TableLayoutPanel29.Controls.Add(Lbl_Chn12_S_Val, 4, 1)
        TableLayoutPanel29.Controls.Add(Lbl_Chn12_PF_Val, 5, 1)
        TableLayoutPanel29.Controls.Add(Lbl_Chn12_Tn_Val, 6, 1)
        TableLayoutPanel29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel29.Location = New System.Drawing.Point(19, 52)
        TableLayoutPanel29.Name = "TableLayoutPanel29"
        TableLayoutPanel29.RowCount = 2
        TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel29.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel29.Size = New System.Drawing.Size(900, 70)
        TableLayoutPanel29.TabIndex = 22
        '
        'Lbl_Chn12_P_Val
        '
        Lbl_Chn12_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn12_P_Val.Location = New System.Drawing.Point(260, 35)
        Lbl_Chn12_P_Val.Name = "Lbl_Chn12_P_Val"
        Lbl_Chn12_P_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn12_P_Val.TabIndex = 7
        Lbl_Chn12_P_Val.Text = "0.0 kW"
        Lbl_Chn12_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_I_Val
        '
        Lbl_Chn12_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn12_I_Val.Location = New System.Drawing.Point(132, 35)
        Lbl_Chn12_I_Val.Name = "Lbl_Chn12_I_Val"
        Lbl_Chn12_I_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn12_I_Val.TabIndex = 6
        Lbl_Chn12_I_Val.Text = "0.0 A"
        Lbl_Chn12_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_V_Val
        '
        Lbl_Chn12_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn12_V_Val.Location = New System.Drawing.Point(4, 35)
        Lbl_Chn12_V_Val.Name = "Lbl_Chn12_V_Val"
        Lbl_Chn12_V_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn12_V_Val.TabIndex = 5
        Lbl_Chn12_V_Val.Tag = ""
        Lbl_Chn12_V_Val.Text = "0.0 V"
        Lbl_Chn12_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label262
        '
        Label262.Dock = System.Windows.Forms.DockStyle.Fill
        Label262.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label262.Location = New System.Drawing.Point(260, 1)
        Label262.Name = "Label262"
        Label262.Size = New System.Drawing.Size(121, 33)
        Label262.TabIndex = 4
        Label262.Text = "Active Power (P)"
        Label262.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_I_Cap
        '
        Lbl_Chn12_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn12_I_Cap.Location = New System.Drawing.Point(132, 1)
        Lbl_Chn12_I_Cap.Name = "Lbl_Chn12_I_Cap"
        Lbl_Chn12_I_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn12_I_Cap.TabIndex = 3
        Lbl_Chn12_I_Cap.Text = "I RMS"
        Lbl_Chn12_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_V_Cap
        '
        Lbl_Chn12_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Chn12_V_Cap.Location = New System.Drawing.Point(4, 1)
        Lbl_Chn12_V_Cap.Name = "Lbl_Chn12_V_Cap"
        Lbl_Chn12_V_Cap.Size = New System.Drawing.Size(121, 33)
        Lbl_Chn12_V_Cap.TabIndex = 2
        Lbl_Chn12_V_Cap.Text = "V-1"
        Lbl_Chn12_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label265
        '
        Label265.Dock = System.Windows.Forms.DockStyle.Fill
        Label265.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label265.Location = New System.Drawing.Point(388, 1)
        Label265.Name = "Label265"
        Label265.Size = New System.Drawing.Size(121, 33)
        Label265.TabIndex = 8
        Label265.Text = "Reactive Power (Q)"
        Label265.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label266
        '
        Label266.Dock = System.Windows.Forms.DockStyle.Fill
        Label266.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label266.Location = New System.Drawing.Point(516, 1)
        Label266.Name = "Label266"
        Label266.Size = New System.Drawing.Size(121, 33)
        Label266.TabIndex = 9
        Label266.Text = "Apparent Power (S)"
        Label266.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label267
        '
        Label267.Dock = System.Windows.Forms.DockStyle.Fill
        Label267.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label267.Location = New System.Drawing.Point(644, 1)
        Label267.Name = "Label267"
        Label267.Size = New System.Drawing.Size(121, 33)
        Label267.TabIndex = 10
        Label267.Text = "Power Factor (PF)"
        Label267.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label268
        '
        Label268.Dock = System.Windows.Forms.DockStyle.Fill
        Label268.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label268.Location = New System.Drawing.Point(772, 1)
        Label268.Name = "Label268"
        Label268.Size = New System.Drawing.Size(124, 33)
        Label268.TabIndex = 11
        Label268.Text = "Tangent (Tn)"
        Label268.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_Q_Val
        '
        Lbl_Chn12_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn12_Q_Val.Location = New System.Drawing.Point(388, 35)
        Lbl_Chn12_Q_Val.Name = "Lbl_Chn12_Q_Val"
        Lbl_Chn12_Q_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn12_Q_Val.TabIndex = 12
        Lbl_Chn12_Q_Val.Text = "0.0 kVAr"
        Lbl_Chn12_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_S_Val
        '
        Lbl_Chn12_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn12_S_Val.Location = New System.Drawing.Point(516, 35)
        Lbl_Chn12_S_Val.Name = "Lbl_Chn12_S_Val"
        Lbl_Chn12_S_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn12_S_Val.TabIndex = 13
        Lbl_Chn12_S_Val.Text = "0.0 kVA"
        Lbl_Chn12_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_PF_Val
        '
        Lbl_Chn12_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Chn12_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Chn12_PF_Val.Location = New System.Drawing.Point(644, 35)
        Lbl_Chn12_PF_Val.Name = "Lbl_Chn12_PF_Val"
        Lbl_Chn12_PF_Val.Size = New System.Drawing.Size(121, 34)
        Lbl_Chn12_PF_Val.TabIndex = 14
        Lbl_Chn12_PF_Val.Text = "0.000"
        Lbl_Chn12_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn12_Tn_Val
        '
        Lbl_Chn12_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill

    End Sub
#End Region

End Class
End Namespace
