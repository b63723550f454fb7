Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart15()

        '
        'Label645
        '
        Me.Label645.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label645.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label645.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label645.Location = New System.Drawing.Point(19, 186)
        Me.Label645.Margin = New System.Windows.Forms.Padding(3)
        Me.Label645.Name = "Label645"
        Me.Label645.Size = New System.Drawing.Size(900, 25)
        Me.Label645.TabIndex = 28
        Me.Label645.Text = "Channel 28"
        Me.Label645.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel61
        '
        Me.TableLayoutPanel61.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel61.ColumnCount = 7
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel61.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel61.Controls.Add(Me.Lbl_Chn28_P_Val, 2, 1)
        Me.TableLayoutPanel61.Controls.Add(Me.Lbl_Chn28_I_Val, 1, 1)
        Me.TableLayoutPanel61.Controls.Add(Me.Lbl_Chn28_V_Val, 0, 1)
        Me.TableLayoutPanel61.Controls.Add(Me.Label649, 2, 0)
        Me.TableLayoutPanel61.Controls.Add(Me.Lbl_Chn28_I_Cap, 1, 0)
        Me.TableLayoutPanel61.Controls.Add(Me.Lbl_Chn28_V_Cap, 0, 0)
        Me.TableLayoutPanel61.Controls.Add(Me.Label652, 3, 0)
        Me.TableLayoutPanel61.Controls.Add(Me.Label653, 4, 0)
        Me.TableLayoutPanel61.Controls.Add(Me.Label654, 5, 0)
        Me.TableLayoutPanel61.Controls.Add(Me.Label655, 6, 0)
        Me.TableLayoutPanel61.Controls.Add(Me.Lbl_Chn28_Q_Val, 3, 1)
        Me.TableLayoutPanel61.Controls.Add(Me.Lbl_Chn28_S_Val, 4, 1)
        Me.TableLayoutPanel61.Controls.Add(Me.Lbl_Chn28_PF_Val, 5, 1)
        Me.TableLayoutPanel61.Controls.Add(Me.Lbl_Chn28_Tn_Val, 6, 1)
        Me.TableLayoutPanel61.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel61.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel61.Name = "TableLayoutPanel61"
        Me.TableLayoutPanel61.RowCount = 2
        Me.TableLayoutPanel61.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel61.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel61.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel61.TabIndex = 26
        '
        'Lbl_Chn28_P_Val
        '
        Me.Lbl_Chn28_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn28_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn28_P_Val.Name = "Lbl_Chn28_P_Val"
        Me.Lbl_Chn28_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn28_P_Val.TabIndex = 7
        Me.Lbl_Chn28_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn28_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_I_Val
        '
        Me.Lbl_Chn28_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn28_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn28_I_Val.Name = "Lbl_Chn28_I_Val"
        Me.Lbl_Chn28_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn28_I_Val.TabIndex = 6
        Me.Lbl_Chn28_I_Val.Text = "0.0 A"
        Me.Lbl_Chn28_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_V_Val
        '
        Me.Lbl_Chn28_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn28_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn28_V_Val.Name = "Lbl_Chn28_V_Val"
        Me.Lbl_Chn28_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn28_V_Val.TabIndex = 5
        Me.Lbl_Chn28_V_Val.Tag = ""
        Me.Lbl_Chn28_V_Val.Text = "0.0 V"
        Me.Lbl_Chn28_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label649
        '
        Me.Label649.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label649.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label649.Location = New System.Drawing.Point(260, 1)
        Me.Label649.Name = "Label649"
        Me.Label649.Size = New System.Drawing.Size(121, 33)
        Me.Label649.TabIndex = 4
        Me.Label649.Text = "Active Power (P)"
        Me.Label649.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_I_Cap
        '
        Me.Lbl_Chn28_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn28_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn28_I_Cap.Name = "Lbl_Chn28_I_Cap"
        Me.Lbl_Chn28_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn28_I_Cap.TabIndex = 3
        Me.Lbl_Chn28_I_Cap.Text = "I RMS"
        Me.Lbl_Chn28_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_V_Cap
        '
        Me.Lbl_Chn28_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn28_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn28_V_Cap.Name = "Lbl_Chn28_V_Cap"
        Me.Lbl_Chn28_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn28_V_Cap.TabIndex = 2
        Me.Lbl_Chn28_V_Cap.Text = "V-1"
        Me.Lbl_Chn28_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label652
        '
        Me.Label652.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label652.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label652.Location = New System.Drawing.Point(388, 1)
        Me.Label652.Name = "Label652"
        Me.Label652.Size = New System.Drawing.Size(121, 33)
        Me.Label652.TabIndex = 8
        Me.Label652.Text = "Reactive Power (Q)"
        Me.Label652.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label653
        '
        Me.Label653.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label653.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label653.Location = New System.Drawing.Point(516, 1)
        Me.Label653.Name = "Label653"
        Me.Label653.Size = New System.Drawing.Size(121, 33)
        Me.Label653.TabIndex = 9
        Me.Label653.Text = "Apparent Power (S)"
        Me.Label653.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label654
        '
        Me.Label654.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label654.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label654.Location = New System.Drawing.Point(644, 1)
        Me.Label654.Name = "Label654"
        Me.Label654.Size = New System.Drawing.Size(121, 33)
        Me.Label654.TabIndex = 10
        Me.Label654.Text = "Power Factor (PF)"
        Me.Label654.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label655
        '
        Me.Label655.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label655.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label655.Location = New System.Drawing.Point(772, 1)
        Me.Label655.Name = "Label655"
        Me.Label655.Size = New System.Drawing.Size(124, 33)
        Me.Label655.TabIndex = 11
        Me.Label655.Text = "Tangent (Tn)"
        Me.Label655.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_Q_Val
        '
        Me.Lbl_Chn28_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn28_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn28_Q_Val.Name = "Lbl_Chn28_Q_Val"
        Me.Lbl_Chn28_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn28_Q_Val.TabIndex = 12
        Me.Lbl_Chn28_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn28_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_S_Val
        '
        Me.Lbl_Chn28_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn28_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn28_S_Val.Name = "Lbl_Chn28_S_Val"
        Me.Lbl_Chn28_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn28_S_Val.TabIndex = 13
        Me.Lbl_Chn28_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn28_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_PF_Val
        '
        Me.Lbl_Chn28_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn28_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn28_PF_Val.Name = "Lbl_Chn28_PF_Val"
        Me.Lbl_Chn28_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn28_PF_Val.TabIndex = 14
        Me.Lbl_Chn28_PF_Val.Text = "0.000"
        Me.Lbl_Chn28_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_Tn_Val
        '
        Me.Lbl_Chn28_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn28_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn28_Tn_Val.Name = "Lbl_Chn28_Tn_Val"
        Me.Lbl_Chn28_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn28_Tn_Val.TabIndex = 15
        Me.Lbl_Chn28_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn28_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_28_1
        '
        Me.Lbl_Channel_28_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_28_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_28_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_28_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_28_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_28_1.Name = "Lbl_Channel_28_1"
        Me.Lbl_Channel_28_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_28_1.TabIndex = 27
        Me.Lbl_Channel_28_1.Text = "Channel 28"
        Me.Lbl_Channel_28_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel29
        '
        Me.TabPg_Channel29.Controls.Add(Me.TableLayoutPanel62)
        Me.TabPg_Channel29.Controls.Add(Me.Label669)
        Me.TabPg_Channel29.Controls.Add(Me.TableLayoutPanel63)
        Me.TabPg_Channel29.Controls.Add(Me.Lbl_Channel_29_1)
        Me.TabPg_Channel29.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel29.Name = "TabPg_Channel29"
        Me.TabPg_Channel29.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel29.TabIndex = 28
        Me.TabPg_Channel29.Text = "Channel 29"
        Me.TabPg_Channel29.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel62
        '
        Me.TableLayoutPanel62.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel62.ColumnCount = 4
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel62.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel62.Controls.Add(Me.Lbl_Chn29_Pi29_Val, 2, 1)
        Me.TableLayoutPanel62.Controls.Add(Me.Lbl_Chn29_dP_Val, 1, 1)
        Me.TableLayoutPanel62.Controls.Add(Me.Lbl_Chn29_dI_Val, 0, 1)
        Me.TableLayoutPanel62.Controls.Add(Me.Label664, 2, 0)
        Me.TableLayoutPanel62.Controls.Add(Me.Label665, 1, 0)
        Me.TableLayoutPanel62.Controls.Add(Me.Label666, 0, 0)
        Me.TableLayoutPanel62.Controls.Add(Me.Label667, 3, 0)
        Me.TableLayoutPanel62.Controls.Add(Me.Lbl_Chn29_Qc29_Val, 3, 1)
        Me.TableLayoutPanel62.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel62.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel62.Name = "TableLayoutPanel62"
        Me.TableLayoutPanel62.RowCount = 2
        Me.TableLayoutPanel62.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel62.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel62.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel62.TabIndex = 29
        '
        'Lbl_Chn29_Pi29_Val
        '
        Me.Lbl_Chn29_Pi29_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_Pi29_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn29_Pi29_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn29_Pi29_Val.Name = "Lbl_Chn29_Pi29_Val"
        Me.Lbl_Chn29_Pi29_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn29_Pi29_Val.TabIndex = 7
        Me.Lbl_Chn29_Pi29_Val.Text = "0.0 kWh"
        Me.Lbl_Chn29_Pi29_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_dP_Val
        '
        Me.Lbl_Chn29_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn29_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn29_dP_Val.Name = "Lbl_Chn29_dP_Val"
        Me.Lbl_Chn29_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn29_dP_Val.TabIndex = 6
        Me.Lbl_Chn29_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn29_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_dI_Val
        '
        Me.Lbl_Chn29_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn29_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn29_dI_Val.Name = "Lbl_Chn29_dI_Val"
        Me.Lbl_Chn29_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn29_dI_Val.TabIndex = 5
        Me.Lbl_Chn29_dI_Val.Tag = ""
        Me.Lbl_Chn29_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn29_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label664
        '
        Me.Label664.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label664.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label664.Location = New System.Drawing.Point(452, 1)
        Me.Label664.Name = "Label664"
        Me.Label664.Size = New System.Drawing.Size(217, 33)
        Me.Label664.TabIndex = 4
        Me.Label664.Text = "Pi29"
        Me.Label664.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label665
        '
        Me.Label665.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label665.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label665.Location = New System.Drawing.Point(228, 1)
        Me.Label665.Name = "Label665"
        Me.Label665.Size = New System.Drawing.Size(217, 33)
        Me.Label665.TabIndex = 3
        Me.Label665.Text = "dP"
        Me.Label665.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label666
        '
        Me.Label666.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label666.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label666.Location = New System.Drawing.Point(4, 1)
        Me.Label666.Name = "Label666"
        Me.Label666.Size = New System.Drawing.Size(217, 33)
        Me.Label666.TabIndex = 2
        Me.Label666.Text = "dI"
        Me.Label666.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label667
        '
        Me.Label667.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label667.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label667.Location = New System.Drawing.Point(676, 1)
        Me.Label667.Name = "Label667"
        Me.Label667.Size = New System.Drawing.Size(220, 33)
        Me.Label667.TabIndex = 8
        Me.Label667.Text = "Qc29"
        Me.Label667.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_Qc29_Val
        '
        Me.Lbl_Chn29_Qc29_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_Qc29_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn29_Qc29_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn29_Qc29_Val.Name = "Lbl_Chn29_Qc29_Val"
        Me.Lbl_Chn29_Qc29_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn29_Qc29_Val.TabIndex = 9
        Me.Lbl_Chn29_Qc29_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn29_Qc29_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label669
        '
        Me.Label669.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label669.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label669.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label669.Location = New System.Drawing.Point(19, 186)
        Me.Label669.Margin = New System.Windows.Forms.Padding(3)
        Me.Label669.Name = "Label669"
        Me.Label669.Size = New System.Drawing.Size(900, 25)
        Me.Label669.TabIndex = 28
        Me.Label669.Text = "Channel 29"
        Me.Label669.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel63
        '
        Me.TableLayoutPanel63.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel63.ColumnCount = 7
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel63.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel63.Controls.Add(Me.Lbl_Chn29_P_Val, 2, 1)
        Me.TableLayoutPanel63.Controls.Add(Me.Lbl_Chn29_I_Val, 1, 1)
        Me.TableLayoutPanel63.Controls.Add(Me.Lbl_Chn29_V_Val, 0, 1)
        Me.TableLayoutPanel63.Controls.Add(Me.Label673, 2, 0)
        Me.TableLayoutPanel63.Controls.Add(Me.Lbl_Chn29_I_Cap, 1, 0)
        Me.TableLayoutPanel63.Controls.Add(Me.Lbl_Chn29_V_Cap, 0, 0)
        Me.TableLayoutPanel63.Controls.Add(Me.Label676, 3, 0)
        Me.TableLayoutPanel63.Controls.Add(Me.Label677, 4, 0)
        Me.TableLayoutPanel63.Controls.Add(Me.Label678, 5, 0)
        Me.TableLayoutPanel63.Controls.Add(Me.Label679, 6, 0)
        Me.TableLayoutPanel63.Controls.Add(Me.Lbl_Chn29_Q_Val, 3, 1)
        Me.TableLayoutPanel63.Controls.Add(Me.Lbl_Chn29_S_Val, 4, 1)
        Me.TableLayoutPanel63.Controls.Add(Me.Lbl_Chn29_PF_Val, 5, 1)
        Me.TableLayoutPanel63.Controls.Add(Me.Lbl_Chn29_Tn_Val, 6, 1)
        Me.TableLayoutPanel63.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel63.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel63.Name = "TableLayoutPanel63"
        Me.TableLayoutPanel63.RowCount = 2
        Me.TableLayoutPanel63.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel63.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel63.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel63.TabIndex = 26
        '
        'Lbl_Chn29_P_Val
        '
        Me.Lbl_Chn29_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn29_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn29_P_Val.Name = "Lbl_Chn29_P_Val"
        Me.Lbl_Chn29_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn29_P_Val.TabIndex = 7
        Me.Lbl_Chn29_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn29_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_I_Val
        '
        Me.Lbl_Chn29_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn29_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn29_I_Val.Name = "Lbl_Chn29_I_Val"
        Me.Lbl_Chn29_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn29_I_Val.TabIndex = 6
        Me.Lbl_Chn29_I_Val.Text = "0.0 A"
        Me.Lbl_Chn29_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_V_Val
        '
        Me.Lbl_Chn29_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn29_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn29_V_Val.Name = "Lbl_Chn29_V_Val"
        Me.Lbl_Chn29_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn29_V_Val.TabIndex = 5
        Me.Lbl_Chn29_V_Val.Tag = ""
        Me.Lbl_Chn29_V_Val.Text = "0.0 V"
        Me.Lbl_Chn29_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label673
        '
        Me.Label673.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label673.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label673.Location = New System.Drawing.Point(260, 1)
        Me.Label673.Name = "Label673"
        Me.Label673.Size = New System.Drawing.Size(121, 33)
        Me.Label673.TabIndex = 4
        Me.Label673.Text = "Active Power (P)"
        Me.Label673.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_I_Cap
        '
        Me.Lbl_Chn29_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn29_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn29_I_Cap.Name = "Lbl_Chn29_I_Cap"
        Me.Lbl_Chn29_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn29_I_Cap.TabIndex = 3
        Me.Lbl_Chn29_I_Cap.Text = "I RMS"
        Me.Lbl_Chn29_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_V_Cap
        '
        Me.Lbl_Chn29_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn29_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn29_V_Cap.Name = "Lbl_Chn29_V_Cap"
        Me.Lbl_Chn29_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn29_V_Cap.TabIndex = 2
        Me.Lbl_Chn29_V_Cap.Text = "V-1"
        Me.Lbl_Chn29_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label676
        '
        Me.Label676.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label676.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label676.Location = New System.Drawing.Point(388, 1)
        Me.Label676.Name = "Label676"
        Me.Label676.Size = New System.Drawing.Size(121, 33)
        Me.Label676.TabIndex = 8
        Me.Label676.Text = "Reactive Power (Q)"
        Me.Label676.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label677
        '
        Me.Label677.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label677.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label677.Location = New System.Drawing.Point(516, 1)
        Me.Label677.Name = "Label677"
        Me.Label677.Size = New System.Drawing.Size(121, 33)
        Me.Label677.TabIndex = 9
        Me.Label677.Text = "Apparent Power (S)"
        Me.Label677.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label678
        '
        Me.Label678.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label678.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label678.Location = New System.Drawing.Point(644, 1)
        Me.Label678.Name = "Label678"
        Me.Label678.Size = New System.Drawing.Size(121, 33)
        Me.Label678.TabIndex = 10
        Me.Label678.Text = "Power Factor (PF)"
        Me.Label678.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label679
        '
        Me.Label679.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label679.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label679.Location = New System.Drawing.Point(772, 1)
        Me.Label679.Name = "Label679"
        Me.Label679.Size = New System.Drawing.Size(124, 33)
        Me.Label679.TabIndex = 11
        Me.Label679.Text = "Tangent (Tn)"
        Me.Label679.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_Q_Val
        '
        Me.Lbl_Chn29_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn29_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn29_Q_Val.Name = "Lbl_Chn29_Q_Val"
        Me.Lbl_Chn29_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn29_Q_Val.TabIndex = 12
        Me.Lbl_Chn29_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn29_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_S_Val
        '
        Me.Lbl_Chn29_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn29_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn29_S_Val.Name = "Lbl_Chn29_S_Val"
        Me.Lbl_Chn29_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn29_S_Val.TabIndex = 13
        Me.Lbl_Chn29_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn29_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_PF_Val
        '
        Me.Lbl_Chn29_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn29_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn29_PF_Val.Name = "Lbl_Chn29_PF_Val"
        Me.Lbl_Chn29_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn29_PF_Val.TabIndex = 14
        Me.Lbl_Chn29_PF_Val.Text = "0.000"
        Me.Lbl_Chn29_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn29_Tn_Val
        '
        Me.Lbl_Chn29_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn29_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn29_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn29_Tn_Val.Name = "Lbl_Chn29_Tn_Val"
        Me.Lbl_Chn29_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn29_Tn_Val.TabIndex = 15
        Me.Lbl_Chn29_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn29_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_29_1
        '
        Me.Lbl_Channel_29_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_29_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_29_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_29_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_29_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_29_1.Name = "Lbl_Channel_29_1"
        Me.Lbl_Channel_29_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_29_1.TabIndex = 27
        Me.Lbl_Channel_29_1.Text = "Channel 29"
        Me.Lbl_Channel_29_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel30
        '
        Me.TabPg_Channel30.Controls.Add(Me.TableLayoutPanel64)
        Me.TabPg_Channel30.Controls.Add(Me.Label693)
        Me.TabPg_Channel30.Controls.Add(Me.TableLayoutPanel65)
        Me.TabPg_Channel30.Controls.Add(Me.Lbl_Channel_30_1)
        Me.TabPg_Channel30.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel30.Name = "TabPg_Channel30"
        Me.TabPg_Channel30.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel30.TabIndex = 29
        Me.TabPg_Channel30.Text = "Channel 30"
        Me.TabPg_Channel30.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel64
        '
        Me.TableLayoutPanel64.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel64.ColumnCount = 4
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel64.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel64.Controls.Add(Me.Lbl_Chn30_Pi30_Val, 2, 1)
        Me.TableLayoutPanel64.Controls.Add(Me.Lbl_Chn30_dP_Val, 1, 1)
        Me.TableLayoutPanel64.Controls.Add(Me.Lbl_Chn30_dI_Val, 0, 1)
        Me.TableLayoutPanel64.Controls.Add(Me.Label688, 2, 0)
        Me.TableLayoutPanel64.Controls.Add(Me.Label689, 1, 0)
        Me.TableLayoutPanel64.Controls.Add(Me.Label690, 0, 0)
        Me.TableLayoutPanel64.Controls.Add(Me.Label691, 3, 0)
        Me.TableLayoutPanel64.Controls.Add(Me.Lbl_Chn30_Qc30_Val, 3, 1)
        Me.TableLayoutPanel64.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel64.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel64.Name = "TableLayoutPanel64"
        Me.TableLayoutPanel64.RowCount = 2
        Me.TableLayoutPanel64.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel64.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel64.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel64.TabIndex = 29
        '
        'Lbl_Chn30_Pi30_Val
        '
        Me.Lbl_Chn30_Pi30_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_Pi30_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn30_Pi30_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn30_Pi30_Val.Name = "Lbl_Chn30_Pi30_Val"
        Me.Lbl_Chn30_Pi30_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn30_Pi30_Val.TabIndex = 7
        Me.Lbl_Chn30_Pi30_Val.Text = "0.0 kWh"
        Me.Lbl_Chn30_Pi30_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_dP_Val
        '
        Me.Lbl_Chn30_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn30_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn30_dP_Val.Name = "Lbl_Chn30_dP_Val"
        Me.Lbl_Chn30_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn30_dP_Val.TabIndex = 6
        Me.Lbl_Chn30_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn30_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_dI_Val
        '
        Me.Lbl_Chn30_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn30_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn30_dI_Val.Name = "Lbl_Chn30_dI_Val"
        Me.Lbl_Chn30_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn30_dI_Val.TabIndex = 5
        Me.Lbl_Chn30_dI_Val.Tag = ""
        Me.Lbl_Chn30_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn30_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label688
        '
        Me.Label688.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label688.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label688.Location = New System.Drawing.Point(452, 1)
        Me.Label688.Name = "Label688"
        Me.Label688.Size = New System.Drawing.Size(217, 33)
        Me.Label688.TabIndex = 4
        Me.Label688.Text = "Pi30"
        Me.Label688.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label689
        '
        Me.Label689.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label689.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label689.Location = New System.Drawing.Point(228, 1)
        Me.Label689.Name = "Label689"
        Me.Label689.Size = New System.Drawing.Size(217, 33)
        Me.Label689.TabIndex = 3
        Me.Label689.Text = "dP"
        Me.Label689.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label690
        '
        Me.Label690.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label690.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label690.Location = New System.Drawing.Point(4, 1)
        Me.Label690.Name = "Label690"
        Me.Label690.Size = New System.Drawing.Size(217, 33)
        Me.Label690.TabIndex = 2
        Me.Label690.Text = "dI"
        Me.Label690.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label691
        '
        Me.Label691.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label691.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label691.Location = New System.Drawing.Point(676, 1)
        Me.Label691.Name = "Label691"
        Me.Label691.Size = New System.Drawing.Size(220, 33)
        Me.Label691.TabIndex = 8
        Me.Label691.Text = "Qc30"
        Me.Label691.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn30_Qc30_Val
        '
        Me.Lbl_Chn30_Qc30_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_Qc30_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn30_Qc30_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn30_Qc30_Val.Name = "Lbl_Chn30_Qc30_Val"
        Me.Lbl_Chn30_Qc30_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn30_Qc30_Val.TabIndex = 9
        Me.Lbl_Chn30_Qc30_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn30_Qc30_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label693
        '
        Me.Label693.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label693.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label693.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label693.Location = New System.Drawing.Point(19, 186)
        Me.Label693.Margin = New System.Windows.Forms.Padding(3)
        Me.Label693.Name = "Label693"
        Me.Label693.Size = New System.Drawing.Size(900, 25)
        Me.Label693.TabIndex = 28
        Me.Label693.Text = "Channel 30"
        Me.Label693.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel65
        '
        Me.TableLayoutPanel65.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel65.ColumnCount = 7
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel65.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel65.Controls.Add(Me.Lbl_Chn30_P_Val, 2, 1)
        Me.TableLayoutPanel65.Controls.Add(Me.Lbl_Chn30_I_Val, 1, 1)
        Me.TableLayoutPanel65.Controls.Add(Me.Lbl_Chn30_V_Val, 0, 1)
        Me.TableLayoutPanel65.Controls.Add(Me.Label697, 2, 0)
        Me.TableLayoutPanel65.Controls.Add(Me.Lbl_Chn30_I_Cap, 1, 0)
        Me.TableLayoutPanel65.Controls.Add(Me.Lbl_Chn30_V_Cap, 0, 0)
        Me.TableLayoutPanel65.Controls.Add(Me.Label700, 3, 0)
        Me.TableLayoutPanel65.Controls.Add(Me.Label701, 4, 0)
        Me.TableLayoutPanel65.Controls.Add(Me.Label702, 5, 0)
        Me.TableLayoutPanel65.Controls.Add(Me.Label703, 6, 0)
        Me.TableLayoutPanel65.Controls.Add(Me.Lbl_Chn30_Q_Val, 3, 1)
        Me.TableLayoutPanel65.Controls.Add(Me.Lbl_Chn30_S_Val, 4, 1)
        Me.TableLayoutPanel65.Controls.Add(Me.Lbl_Chn30_PF_Val, 5, 1)
        Me.TableLayoutPanel65.Controls.Add(Me.Lbl_Chn30_Tn_Val, 6, 1)
        Me.TableLayoutPanel65.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel65.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel65.Name = "TableLayoutPanel65"
        Me.TableLayoutPanel65.RowCount = 2
        Me.TableLayoutPanel65.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel65.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel65.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel65.TabIndex = 26
        '
        'Lbl_Chn30_P_Val
        '
        Me.Lbl_Chn30_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn30_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn30_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn30_P_Val.Name = "Lbl_Chn30_P_Val"
        Me.Lbl_Chn30_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn30_P_Val.TabIndex = 7
        Me.Lbl_Chn30_P_Val.Text = "0.0 kW"

    End Sub

End Class
End Namespace
