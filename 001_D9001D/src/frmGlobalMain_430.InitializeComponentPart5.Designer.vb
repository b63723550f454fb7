Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'Label110
        '
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(228, 1)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(217, 33)
        Me.Label110.TabIndex = 3
        Me.Label110.Text = "dP"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label111
        '
        Me.Label111.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(4, 1)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(217, 33)
        Me.Label111.TabIndex = 2
        Me.Label111.Text = "dI"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label112
        '
        Me.Label112.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label112.Location = New System.Drawing.Point(676, 1)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(220, 33)
        Me.Label112.TabIndex = 8
        Me.Label112.Text = "Qc06"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_Qc06_Val
        '
        Me.Lbl_Chn6_Qc06_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_Qc06_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn6_Qc06_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn6_Qc06_Val.Name = "Lbl_Chn6_Qc06_Val"
        Me.Lbl_Chn6_Qc06_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn6_Qc06_Val.TabIndex = 9
        Me.Lbl_Chn6_Qc06_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn6_Qc06_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label114.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(19, 186)
        Me.Label114.Margin = New System.Windows.Forms.Padding(3)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(900, 25)
        Me.Label114.TabIndex = 24
        Me.Label114.Text = "Channel 6"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel17.ColumnCount = 7
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.Lbl_Chn6_P_Val, 2, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Lbl_Chn6_I_Val, 1, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Lbl_Chn6_V_Val, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Label118, 2, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Lbl_Chn6_I_Cap, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Lbl_Chn6_V_Cap, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Label121, 3, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Label122, 4, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Label123, 5, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Label124, 6, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Lbl_Chn6_Q_Val, 3, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Lbl_Chn6_S_Val, 4, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Lbl_Chn6_PF_Val, 5, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Lbl_Chn6_Tn_Val, 6, 1)
        Me.TableLayoutPanel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 2
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel17.TabIndex = 22
        '
        'Lbl_Chn6_P_Val
        '
        Me.Lbl_Chn6_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn6_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn6_P_Val.Name = "Lbl_Chn6_P_Val"
        Me.Lbl_Chn6_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn6_P_Val.TabIndex = 7
        Me.Lbl_Chn6_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn6_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_I_Val
        '
        Me.Lbl_Chn6_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn6_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn6_I_Val.Name = "Lbl_Chn6_I_Val"
        Me.Lbl_Chn6_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn6_I_Val.TabIndex = 6
        Me.Lbl_Chn6_I_Val.Text = "0.0 A"
        Me.Lbl_Chn6_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_V_Val
        '
        Me.Lbl_Chn6_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn6_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn6_V_Val.Name = "Lbl_Chn6_V_Val"
        Me.Lbl_Chn6_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn6_V_Val.TabIndex = 5
        Me.Lbl_Chn6_V_Val.Tag = ""
        Me.Lbl_Chn6_V_Val.Text = "0.0 V"
        Me.Lbl_Chn6_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label118
        '
        Me.Label118.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(260, 1)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(121, 33)
        Me.Label118.TabIndex = 4
        Me.Label118.Text = "Active Power (P)"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_I_Cap
        '
        Me.Lbl_Chn6_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn6_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn6_I_Cap.Name = "Lbl_Chn6_I_Cap"
        Me.Lbl_Chn6_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn6_I_Cap.TabIndex = 3
        Me.Lbl_Chn6_I_Cap.Text = "I RMS"
        Me.Lbl_Chn6_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_V_Cap
        '
        Me.Lbl_Chn6_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn6_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn6_V_Cap.Name = "Lbl_Chn6_V_Cap"
        Me.Lbl_Chn6_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn6_V_Cap.TabIndex = 2
        Me.Lbl_Chn6_V_Cap.Text = "V-1"
        Me.Lbl_Chn6_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label121
        '
        Me.Label121.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label121.Location = New System.Drawing.Point(388, 1)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(121, 33)
        Me.Label121.TabIndex = 8
        Me.Label121.Text = "Reactive Power (Q)"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label122
        '
        Me.Label122.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label122.Location = New System.Drawing.Point(516, 1)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(121, 33)
        Me.Label122.TabIndex = 9
        Me.Label122.Text = "Apparent Power (S)"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label123
        '
        Me.Label123.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label123.Location = New System.Drawing.Point(644, 1)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(121, 33)
        Me.Label123.TabIndex = 10
        Me.Label123.Text = "Power Factor (PF)"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label124
        '
        Me.Label124.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label124.Location = New System.Drawing.Point(772, 1)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(124, 33)
        Me.Label124.TabIndex = 11
        Me.Label124.Text = "Tangent (Tn)"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_Q_Val
        '
        Me.Lbl_Chn6_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn6_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn6_Q_Val.Name = "Lbl_Chn6_Q_Val"
        Me.Lbl_Chn6_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn6_Q_Val.TabIndex = 12
        Me.Lbl_Chn6_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn6_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_S_Val
        '
        Me.Lbl_Chn6_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn6_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn6_S_Val.Name = "Lbl_Chn6_S_Val"
        Me.Lbl_Chn6_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn6_S_Val.TabIndex = 13
        Me.Lbl_Chn6_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn6_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_PF_Val
        '
        Me.Lbl_Chn6_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn6_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn6_PF_Val.Name = "Lbl_Chn6_PF_Val"
        Me.Lbl_Chn6_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn6_PF_Val.TabIndex = 14
        Me.Lbl_Chn6_PF_Val.Text = "0.000"
        Me.Lbl_Chn6_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_Tn_Val
        '
        Me.Lbl_Chn6_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn6_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn6_Tn_Val.Name = "Lbl_Chn6_Tn_Val"
        Me.Lbl_Chn6_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn6_Tn_Val.TabIndex = 15
        Me.Lbl_Chn6_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn6_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_6_1
        '
        Me.Lbl_Channel_6_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_6_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_6_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_6_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_6_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_6_1.Name = "Lbl_Channel_6_1"
        Me.Lbl_Channel_6_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_6_1.TabIndex = 23
        Me.Lbl_Channel_6_1.Text = "Channel 6"
        Me.Lbl_Channel_6_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel7
        '
        Me.TabPg_Channel7.Controls.Add(Me.TableLayoutPanel18)
        Me.TabPg_Channel7.Controls.Add(Me.Label138)
        Me.TabPg_Channel7.Controls.Add(Me.TableLayoutPanel19)
        Me.TabPg_Channel7.Controls.Add(Me.Lbl_Channel_7_1)
        Me.TabPg_Channel7.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel7.Name = "TabPg_Channel7"
        Me.TabPg_Channel7.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel7.TabIndex = 6
        Me.TabPg_Channel7.Text = "Channel 7"
        Me.TabPg_Channel7.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel18.ColumnCount = 4
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.Lbl_Chn7_Pi07_Val, 2, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.Lbl_Chn7_dP_Val, 1, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.Lbl_Chn7_dI_Val, 0, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.Label133, 2, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Label134, 1, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Label135, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Label136, 3, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Lbl_Chn7_Qc07_Val, 3, 1)
        Me.TableLayoutPanel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 2
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel18.TabIndex = 25
        '
        'Lbl_Chn7_Pi07_Val
        '
        Me.Lbl_Chn7_Pi07_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_Pi07_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn7_Pi07_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn7_Pi07_Val.Name = "Lbl_Chn7_Pi07_Val"
        Me.Lbl_Chn7_Pi07_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn7_Pi07_Val.TabIndex = 7
        Me.Lbl_Chn7_Pi07_Val.Text = "0.0 kWh"
        Me.Lbl_Chn7_Pi07_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_dP_Val
        '
        Me.Lbl_Chn7_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn7_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn7_dP_Val.Name = "Lbl_Chn7_dP_Val"
        Me.Lbl_Chn7_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn7_dP_Val.TabIndex = 6
        Me.Lbl_Chn7_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn7_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_dI_Val
        '
        Me.Lbl_Chn7_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn7_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn7_dI_Val.Name = "Lbl_Chn7_dI_Val"
        Me.Lbl_Chn7_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn7_dI_Val.TabIndex = 5
        Me.Lbl_Chn7_dI_Val.Tag = ""
        Me.Lbl_Chn7_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn7_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label133
        '
        Me.Label133.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label133.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.Location = New System.Drawing.Point(452, 1)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(217, 33)
        Me.Label133.TabIndex = 4
        Me.Label133.Text = "Pi07"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label134
        '
        Me.Label134.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.Location = New System.Drawing.Point(228, 1)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(217, 33)
        Me.Label134.TabIndex = 3
        Me.Label134.Text = "dP"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label135
        '
        Me.Label135.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(4, 1)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(217, 33)
        Me.Label135.TabIndex = 2
        Me.Label135.Text = "dI"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label136
        '
        Me.Label136.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label136.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label136.Location = New System.Drawing.Point(676, 1)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(220, 33)
        Me.Label136.TabIndex = 8
        Me.Label136.Text = "Qc07"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_Qc07_Val
        '
        Me.Lbl_Chn7_Qc07_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_Qc07_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn7_Qc07_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn7_Qc07_Val.Name = "Lbl_Chn7_Qc07_Val"
        Me.Lbl_Chn7_Qc07_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn7_Qc07_Val.TabIndex = 9
        Me.Lbl_Chn7_Qc07_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn7_Qc07_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label138
        '
        Me.Label138.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label138.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.Location = New System.Drawing.Point(19, 186)
        Me.Label138.Margin = New System.Windows.Forms.Padding(3)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(900, 25)
        Me.Label138.TabIndex = 24
        Me.Label138.Text = "Channel 7"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel19.ColumnCount = 7
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.Lbl_Chn7_P_Val, 2, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.Lbl_Chn7_I_Val, 1, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.Lbl_Chn7_V_Val, 0, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.Label142, 2, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Lbl_Chn7_I_Cap, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Lbl_Chn7_V_Cap, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label145, 3, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label146, 4, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label147, 5, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label148, 6, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Lbl_Chn7_Q_Val, 3, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.Lbl_Chn7_S_Val, 4, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.Lbl_Chn7_PF_Val, 5, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.Lbl_Chn7_Tn_Val, 6, 1)
        Me.TableLayoutPanel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 2
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel19.TabIndex = 22
        '
        'Lbl_Chn7_P_Val
        '
        Me.Lbl_Chn7_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn7_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn7_P_Val.Name = "Lbl_Chn7_P_Val"
        Me.Lbl_Chn7_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn7_P_Val.TabIndex = 7
        Me.Lbl_Chn7_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn7_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_I_Val
        '
        Me.Lbl_Chn7_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn7_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn7_I_Val.Name = "Lbl_Chn7_I_Val"
        Me.Lbl_Chn7_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn7_I_Val.TabIndex = 6
        Me.Lbl_Chn7_I_Val.Text = "0.0 A"
        Me.Lbl_Chn7_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_V_Val
        '
        Me.Lbl_Chn7_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn7_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn7_V_Val.Name = "Lbl_Chn7_V_Val"
        Me.Lbl_Chn7_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn7_V_Val.TabIndex = 5
        Me.Lbl_Chn7_V_Val.Tag = ""
        Me.Lbl_Chn7_V_Val.Text = "0.0 V"
        Me.Lbl_Chn7_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label142
        '
        Me.Label142.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(260, 1)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(121, 33)
        Me.Label142.TabIndex = 4
        Me.Label142.Text = "Active Power (P)"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_I_Cap
        '
        Me.Lbl_Chn7_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn7_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn7_I_Cap.Name = "Lbl_Chn7_I_Cap"
        Me.Lbl_Chn7_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn7_I_Cap.TabIndex = 3
        Me.Lbl_Chn7_I_Cap.Text = "I RMS"
        Me.Lbl_Chn7_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_V_Cap
        '
        Me.Lbl_Chn7_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn7_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn7_V_Cap.Name = "Lbl_Chn7_V_Cap"
        Me.Lbl_Chn7_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn7_V_Cap.TabIndex = 2
        Me.Lbl_Chn7_V_Cap.Text = "V-1"
        Me.Lbl_Chn7_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label145
        '
        Me.Label145.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label145.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label145.Location = New System.Drawing.Point(388, 1)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(121, 33)
        Me.Label145.TabIndex = 8
        Me.Label145.Text = "Reactive Power (Q)"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label146
        '
        Me.Label146.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label146.Location = New System.Drawing.Point(516, 1)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(121, 33)
        Me.Label146.TabIndex = 9
        Me.Label146.Text = "Apparent Power (S)"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label147
        '
        Me.Label147.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label147.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label147.Location = New System.Drawing.Point(644, 1)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(121, 33)
        Me.Label147.TabIndex = 10
        Me.Label147.Text = "Power Factor (PF)"
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label148
        '
        Me.Label148.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label148.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label148.Location = New System.Drawing.Point(772, 1)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(124, 33)
        Me.Label148.TabIndex = 11
        Me.Label148.Text = "Tangent (Tn)"
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_Q_Val
        '
        Me.Lbl_Chn7_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn7_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn7_Q_Val.Name = "Lbl_Chn7_Q_Val"
        Me.Lbl_Chn7_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn7_Q_Val.TabIndex = 12
        Me.Lbl_Chn7_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn7_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_S_Val
        '
        Me.Lbl_Chn7_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn7_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn7_S_Val.Name = "Lbl_Chn7_S_Val"
        Me.Lbl_Chn7_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn7_S_Val.TabIndex = 13
        Me.Lbl_Chn7_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn7_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_PF_Val
        '
        Me.Lbl_Chn7_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn7_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn7_PF_Val.Name = "Lbl_Chn7_PF_Val"
        Me.Lbl_Chn7_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn7_PF_Val.TabIndex = 14
        Me.Lbl_Chn7_PF_Val.Text = "0.000"
        Me.Lbl_Chn7_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn7_Tn_Val
        '
        Me.Lbl_Chn7_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn7_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn7_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn7_Tn_Val.Name = "Lbl_Chn7_Tn_Val"
        Me.Lbl_Chn7_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn7_Tn_Val.TabIndex = 15
        Me.Lbl_Chn7_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn7_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_7_1
        '
        Me.Lbl_Channel_7_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_7_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_7_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_7_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_7_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_7_1.Name = "Lbl_Channel_7_1"
        Me.Lbl_Channel_7_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_7_1.TabIndex = 23
        Me.Lbl_Channel_7_1.Text = "Channel 7"
        Me.Lbl_Channel_7_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel8
        '
        Me.TabPg_Channel8.Controls.Add(Me.TableLayoutPanel20)
        Me.TabPg_Channel8.Controls.Add(Me.Label162)
        Me.TabPg_Channel8.Controls.Add(Me.TableLayoutPanel21)
        Me.TabPg_Channel8.Controls.Add(Me.Lbl_Channel_8_1)
        Me.TabPg_Channel8.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel8.Name = "TabPg_Channel8"
        Me.TabPg_Channel8.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel8.TabIndex = 7
        Me.TabPg_Channel8.Text = "Channel 8"
        Me.TabPg_Channel8.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel20.ColumnCount = 4
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.Lbl_Chn8_Pi08_Val, 2, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.Lbl_Chn8_dP_Val, 1, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.Lbl_Chn8_dI_Val, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.Label157, 2, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Label158, 1, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Label159, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Label160, 3, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Lbl_Chn8_Qc08_Val, 3, 1)
        Me.TableLayoutPanel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 2
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel20.TabIndex = 25
        '
        'Lbl_Chn8_Pi08_Val
        '
        Me.Lbl_Chn8_Pi08_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_Pi08_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn8_Pi08_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn8_Pi08_Val.Name = "Lbl_Chn8_Pi08_Val"
        Me.Lbl_Chn8_Pi08_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn8_Pi08_Val.TabIndex = 7
        Me.Lbl_Chn8_Pi08_Val.Text = "0.0 kWh"
        Me.Lbl_Chn8_Pi08_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_dP_Val
        '
        Me.Lbl_Chn8_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn8_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn8_dP_Val.Name = "Lbl_Chn8_dP_Val"
        Me.Lbl_Chn8_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn8_dP_Val.TabIndex = 6
        Me.Lbl_Chn8_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn8_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_dI_Val
        '
        Me.Lbl_Chn8_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn8_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn8_dI_Val.Name = "Lbl_Chn8_dI_Val"
        Me.Lbl_Chn8_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn8_dI_Val.TabIndex = 5
        Me.Lbl_Chn8_dI_Val.Tag = ""
        Me.Lbl_Chn8_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn8_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label157
        '
        Me.Label157.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label157.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.Location = New System.Drawing.Point(452, 1)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(217, 33)
        Me.Label157.TabIndex = 4
        Me.Label157.Text = "Pi08"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label158
        '
        Me.Label158.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label158.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.Location = New System.Drawing.Point(228, 1)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(217, 33)
        Me.Label158.TabIndex = 3
        Me.Label158.Text = "dP"
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label159
        '
        Me.Label159.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label159.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.Location = New System.Drawing.Point(4, 1)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(217, 33)
        Me.Label159.TabIndex = 2
        Me.Label159.Text = "dI"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label160
        '
        Me.Label160.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label160.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label160.Location = New System.Drawing.Point(676, 1)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(220, 33)
        Me.Label160.TabIndex = 8
        Me.Label160.Text = "Qc08"
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_Qc08_Val
        '
        Me.Lbl_Chn8_Qc08_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_Qc08_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn8_Qc08_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn8_Qc08_Val.Name = "Lbl_Chn8_Qc08_Val"
        Me.Lbl_Chn8_Qc08_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn8_Qc08_Val.TabIndex = 9
        Me.Lbl_Chn8_Qc08_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn8_Qc08_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label162
        '
        Me.Label162.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label162.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.Location = New System.Drawing.Point(19, 186)
        Me.Label162.Margin = New System.Windows.Forms.Padding(3)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(900, 25)
        Me.Label162.TabIndex = 24
        Me.Label162.Text = "Channel 8"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel21
        '
        Me.TableLayoutPanel21.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel21.ColumnCount = 7
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel21.Controls.Add(Me.Lbl_Chn8_P_Val, 2, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.Lbl_Chn8_I_Val, 1, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.Lbl_Chn8_V_Val, 0, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.Label166, 2, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Lbl_Chn8_I_Cap, 1, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Lbl_Chn8_V_Cap, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Label169, 3, 0)
    End Sub

End Class
End Namespace
