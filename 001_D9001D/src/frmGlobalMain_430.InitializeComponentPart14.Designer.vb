Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()
        '
        'Lbl_Chn26_Pi26_Val
        '
        Me.Lbl_Chn26_Pi26_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn26_Pi26_Val.TabIndex = 7
        Me.Lbl_Chn26_Pi26_Val.Text = "0.0 kWh"
        Me.Lbl_Chn26_Pi26_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_dP_Val
        '
        Me.Lbl_Chn26_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn26_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn26_dP_Val.Name = "Lbl_Chn26_dP_Val"
        Me.Lbl_Chn26_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn26_dP_Val.TabIndex = 6
        Me.Lbl_Chn26_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn26_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_dI_Val
        '
        Me.Lbl_Chn26_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn26_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn26_dI_Val.Name = "Lbl_Chn26_dI_Val"
        Me.Lbl_Chn26_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn26_dI_Val.TabIndex = 5
        Me.Lbl_Chn26_dI_Val.Tag = ""
        Me.Lbl_Chn26_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn26_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label592
        '
        Me.Label592.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label592.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label592.Location = New System.Drawing.Point(452, 1)
        Me.Label592.Name = "Label592"
        Me.Label592.Size = New System.Drawing.Size(217, 33)
        Me.Label592.TabIndex = 4
        Me.Label592.Text = "Pi26"
        Me.Label592.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label593
        '
        Me.Label593.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label593.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label593.Location = New System.Drawing.Point(228, 1)
        Me.Label593.Name = "Label593"
        Me.Label593.Size = New System.Drawing.Size(217, 33)
        Me.Label593.TabIndex = 3
        Me.Label593.Text = "dP"
        Me.Label593.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label594
        '
        Me.Label594.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label594.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label594.Location = New System.Drawing.Point(4, 1)
        Me.Label594.Name = "Label594"
        Me.Label594.Size = New System.Drawing.Size(217, 33)
        Me.Label594.TabIndex = 2
        Me.Label594.Text = "dI"
        Me.Label594.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label595
        '
        Me.Label595.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label595.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label595.Location = New System.Drawing.Point(676, 1)
        Me.Label595.Name = "Label595"
        Me.Label595.Size = New System.Drawing.Size(220, 33)
        Me.Label595.TabIndex = 8
        Me.Label595.Text = "Qc26"
        Me.Label595.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_Qc26_Val
        '
        Me.Lbl_Chn26_Qc26_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_Qc26_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn26_Qc26_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn26_Qc26_Val.Name = "Lbl_Chn26_Qc26_Val"
        Me.Lbl_Chn26_Qc26_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn26_Qc26_Val.TabIndex = 9
        Me.Lbl_Chn26_Qc26_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn26_Qc26_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label597
        '
        Me.Label597.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label597.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label597.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label597.Location = New System.Drawing.Point(19, 186)
        Me.Label597.Margin = New System.Windows.Forms.Padding(3)
        Me.Label597.Name = "Label597"
        Me.Label597.Size = New System.Drawing.Size(900, 25)
        Me.Label597.TabIndex = 28
        Me.Label597.Text = "Channel 26"
        Me.Label597.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel57
        '
        Me.TableLayoutPanel57.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel57.ColumnCount = 7
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel57.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel57.Controls.Add(Me.Lbl_Chn26_P_Val, 2, 1)
        Me.TableLayoutPanel57.Controls.Add(Me.Lbl_Chn26_I_Val, 1, 1)
        Me.TableLayoutPanel57.Controls.Add(Me.Lbl_Chn26_V_Val, 0, 1)
        Me.TableLayoutPanel57.Controls.Add(Me.Label601, 2, 0)
        Me.TableLayoutPanel57.Controls.Add(Me.Lbl_Chn26_I_Cap, 1, 0)
        Me.TableLayoutPanel57.Controls.Add(Me.Lbl_Chn26_V_Cap, 0, 0)
        Me.TableLayoutPanel57.Controls.Add(Me.Label604, 3, 0)
        Me.TableLayoutPanel57.Controls.Add(Me.Label605, 4, 0)
        Me.TableLayoutPanel57.Controls.Add(Me.Label606, 5, 0)
        Me.TableLayoutPanel57.Controls.Add(Me.Label607, 6, 0)
        Me.TableLayoutPanel57.Controls.Add(Me.Lbl_Chn26_Q_Val, 3, 1)
        Me.TableLayoutPanel57.Controls.Add(Me.Lbl_Chn26_S_Val, 4, 1)
        Me.TableLayoutPanel57.Controls.Add(Me.Lbl_Chn26_PF_Val, 5, 1)
        Me.TableLayoutPanel57.Controls.Add(Me.Lbl_Chn26_Tn_Val, 6, 1)
        Me.TableLayoutPanel57.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel57.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel57.Name = "TableLayoutPanel57"
        Me.TableLayoutPanel57.RowCount = 2
        Me.TableLayoutPanel57.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel57.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel57.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel57.TabIndex = 26
        '
        'Lbl_Chn26_P_Val
        '
        Me.Lbl_Chn26_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn26_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn26_P_Val.Name = "Lbl_Chn26_P_Val"
        Me.Lbl_Chn26_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn26_P_Val.TabIndex = 7
        Me.Lbl_Chn26_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn26_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_I_Val
        '
        Me.Lbl_Chn26_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn26_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn26_I_Val.Name = "Lbl_Chn26_I_Val"
        Me.Lbl_Chn26_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn26_I_Val.TabIndex = 6
        Me.Lbl_Chn26_I_Val.Text = "0.0 A"
        Me.Lbl_Chn26_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_V_Val
        '
        Me.Lbl_Chn26_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn26_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn26_V_Val.Name = "Lbl_Chn26_V_Val"
        Me.Lbl_Chn26_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn26_V_Val.TabIndex = 5
        Me.Lbl_Chn26_V_Val.Tag = ""
        Me.Lbl_Chn26_V_Val.Text = "0.0 V"
        Me.Lbl_Chn26_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label601
        '
        Me.Label601.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label601.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label601.Location = New System.Drawing.Point(260, 1)
        Me.Label601.Name = "Label601"
        Me.Label601.Size = New System.Drawing.Size(121, 33)
        Me.Label601.TabIndex = 4
        Me.Label601.Text = "Active Power (P)"
        Me.Label601.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_I_Cap
        '
        Me.Lbl_Chn26_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn26_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn26_I_Cap.Name = "Lbl_Chn26_I_Cap"
        Me.Lbl_Chn26_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn26_I_Cap.TabIndex = 3
        Me.Lbl_Chn26_I_Cap.Text = "I RMS"
        Me.Lbl_Chn26_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_V_Cap
        '
        Me.Lbl_Chn26_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn26_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn26_V_Cap.Name = "Lbl_Chn26_V_Cap"
        Me.Lbl_Chn26_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn26_V_Cap.TabIndex = 2
        Me.Lbl_Chn26_V_Cap.Text = "V-1"
        Me.Lbl_Chn26_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label604
        '
        Me.Label604.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label604.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label604.Location = New System.Drawing.Point(388, 1)
        Me.Label604.Name = "Label604"
        Me.Label604.Size = New System.Drawing.Size(121, 33)
        Me.Label604.TabIndex = 8
        Me.Label604.Text = "Reactive Power (Q)"
        Me.Label604.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label605
        '
        Me.Label605.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label605.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label605.Location = New System.Drawing.Point(516, 1)
        Me.Label605.Name = "Label605"
        Me.Label605.Size = New System.Drawing.Size(121, 33)
        Me.Label605.TabIndex = 9
        Me.Label605.Text = "Apparent Power (S)"
        Me.Label605.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label606
        '
        Me.Label606.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label606.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label606.Location = New System.Drawing.Point(644, 1)
        Me.Label606.Name = "Label606"
        Me.Label606.Size = New System.Drawing.Size(121, 33)
        Me.Label606.TabIndex = 10
        Me.Label606.Text = "Power Factor (PF)"
        Me.Label606.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label607
        '
        Me.Label607.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label607.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label607.Location = New System.Drawing.Point(772, 1)
        Me.Label607.Name = "Label607"
        Me.Label607.Size = New System.Drawing.Size(124, 33)
        Me.Label607.TabIndex = 11
        Me.Label607.Text = "Tangent (Tn)"
        Me.Label607.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_Q_Val
        '
        Me.Lbl_Chn26_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn26_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn26_Q_Val.Name = "Lbl_Chn26_Q_Val"
        Me.Lbl_Chn26_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn26_Q_Val.TabIndex = 12
        Me.Lbl_Chn26_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn26_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_S_Val
        '
        Me.Lbl_Chn26_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn26_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn26_S_Val.Name = "Lbl_Chn26_S_Val"
        Me.Lbl_Chn26_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn26_S_Val.TabIndex = 13
        Me.Lbl_Chn26_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn26_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_PF_Val
        '
        Me.Lbl_Chn26_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn26_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn26_PF_Val.Name = "Lbl_Chn26_PF_Val"
        Me.Lbl_Chn26_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn26_PF_Val.TabIndex = 14
        Me.Lbl_Chn26_PF_Val.Text = "0.000"
        Me.Lbl_Chn26_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn26_Tn_Val
        '
        Me.Lbl_Chn26_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn26_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn26_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn26_Tn_Val.Name = "Lbl_Chn26_Tn_Val"
        Me.Lbl_Chn26_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn26_Tn_Val.TabIndex = 15
        Me.Lbl_Chn26_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn26_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_26_1
        '
        Me.Lbl_Channel_26_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_26_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_26_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_26_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_26_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_26_1.Name = "Lbl_Channel_26_1"
        Me.Lbl_Channel_26_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_26_1.TabIndex = 27
        Me.Lbl_Channel_26_1.Text = "Channel 26"
        Me.Lbl_Channel_26_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel27
        '
        Me.TabPg_Channel27.Controls.Add(Me.TableLayoutPanel58)
        Me.TabPg_Channel27.Controls.Add(Me.Label621)
        Me.TabPg_Channel27.Controls.Add(Me.TableLayoutPanel59)
        Me.TabPg_Channel27.Controls.Add(Me.Lbl_Channel_27_1)
        Me.TabPg_Channel27.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel27.Name = "TabPg_Channel27"
        Me.TabPg_Channel27.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel27.TabIndex = 26
        Me.TabPg_Channel27.Text = "Channel 27"
        Me.TabPg_Channel27.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel58
        '
        Me.TableLayoutPanel58.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel58.ColumnCount = 4
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel58.Controls.Add(Me.Lbl_Chn27_Pi27_Val, 2, 1)
        Me.TableLayoutPanel58.Controls.Add(Me.Lbl_Chn27_dP_Val, 1, 1)
        Me.TableLayoutPanel58.Controls.Add(Me.Lbl_Chn27_dI_Val, 0, 1)
        Me.TableLayoutPanel58.Controls.Add(Me.Label616, 2, 0)
        Me.TableLayoutPanel58.Controls.Add(Me.Label617, 1, 0)
        Me.TableLayoutPanel58.Controls.Add(Me.Label618, 0, 0)
        Me.TableLayoutPanel58.Controls.Add(Me.Label619, 3, 0)
        Me.TableLayoutPanel58.Controls.Add(Me.Lbl_Chn27_Qc27_Val, 3, 1)
        Me.TableLayoutPanel58.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel58.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel58.Name = "TableLayoutPanel58"
        Me.TableLayoutPanel58.RowCount = 2
        Me.TableLayoutPanel58.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel58.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel58.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel58.TabIndex = 29
        '
        'Lbl_Chn27_Pi27_Val
        '
        Me.Lbl_Chn27_Pi27_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_Pi27_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn27_Pi27_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn27_Pi27_Val.Name = "Lbl_Chn27_Pi27_Val"
        Me.Lbl_Chn27_Pi27_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn27_Pi27_Val.TabIndex = 7
        Me.Lbl_Chn27_Pi27_Val.Text = "0.0 kWh"
        Me.Lbl_Chn27_Pi27_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_dP_Val
        '
        Me.Lbl_Chn27_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn27_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn27_dP_Val.Name = "Lbl_Chn27_dP_Val"
        Me.Lbl_Chn27_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn27_dP_Val.TabIndex = 6
        Me.Lbl_Chn27_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn27_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_dI_Val
        '
        Me.Lbl_Chn27_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn27_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn27_dI_Val.Name = "Lbl_Chn27_dI_Val"
        Me.Lbl_Chn27_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn27_dI_Val.TabIndex = 5
        Me.Lbl_Chn27_dI_Val.Tag = ""
        Me.Lbl_Chn27_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn27_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label616
        '
        Me.Label616.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label616.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label616.Location = New System.Drawing.Point(452, 1)
        Me.Label616.Name = "Label616"
        Me.Label616.Size = New System.Drawing.Size(217, 33)
        Me.Label616.TabIndex = 4
        Me.Label616.Text = "Pi27"
        Me.Label616.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label617
        '
        Me.Label617.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label617.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label617.Location = New System.Drawing.Point(228, 1)
        Me.Label617.Name = "Label617"
        Me.Label617.Size = New System.Drawing.Size(217, 33)
        Me.Label617.TabIndex = 3
        Me.Label617.Text = "dP"
        Me.Label617.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label618
        '
        Me.Label618.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label618.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label618.Location = New System.Drawing.Point(4, 1)
        Me.Label618.Name = "Label618"
        Me.Label618.Size = New System.Drawing.Size(217, 33)
        Me.Label618.TabIndex = 2
        Me.Label618.Text = "dI"
        Me.Label618.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label619
        '
        Me.Label619.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label619.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label619.Location = New System.Drawing.Point(676, 1)
        Me.Label619.Name = "Label619"
        Me.Label619.Size = New System.Drawing.Size(220, 33)
        Me.Label619.TabIndex = 8
        Me.Label619.Text = "Qc27"
        Me.Label619.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_Qc27_Val
        '
        Me.Lbl_Chn27_Qc27_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_Qc27_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn27_Qc27_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn27_Qc27_Val.Name = "Lbl_Chn27_Qc27_Val"
        Me.Lbl_Chn27_Qc27_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn27_Qc27_Val.TabIndex = 9
        Me.Lbl_Chn27_Qc27_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn27_Qc27_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label621
        '
        Me.Label621.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label621.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label621.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label621.Location = New System.Drawing.Point(19, 186)
        Me.Label621.Margin = New System.Windows.Forms.Padding(3)
        Me.Label621.Name = "Label621"
        Me.Label621.Size = New System.Drawing.Size(900, 25)
        Me.Label621.TabIndex = 28
        Me.Label621.Text = "Channel 27"
        Me.Label621.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel59
        '
        Me.TableLayoutPanel59.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel59.ColumnCount = 7
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel59.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel59.Controls.Add(Me.Lbl_Chn27_P_Val, 2, 1)
        Me.TableLayoutPanel59.Controls.Add(Me.Lbl_Chn27_I_Val, 1, 1)
        Me.TableLayoutPanel59.Controls.Add(Me.Lbl_Chn27_V_Val, 0, 1)
        Me.TableLayoutPanel59.Controls.Add(Me.Label625, 2, 0)
        Me.TableLayoutPanel59.Controls.Add(Me.Lbl_Chn27_I_Cap, 1, 0)
        Me.TableLayoutPanel59.Controls.Add(Me.Lbl_Chn27_V_Cap, 0, 0)
        Me.TableLayoutPanel59.Controls.Add(Me.Label628, 3, 0)
        Me.TableLayoutPanel59.Controls.Add(Me.Label629, 4, 0)
        Me.TableLayoutPanel59.Controls.Add(Me.Label630, 5, 0)
        Me.TableLayoutPanel59.Controls.Add(Me.Label631, 6, 0)
        Me.TableLayoutPanel59.Controls.Add(Me.Lbl_Chn27_Q_Val, 3, 1)
        Me.TableLayoutPanel59.Controls.Add(Me.Lbl_Chn27_S_Val, 4, 1)
        Me.TableLayoutPanel59.Controls.Add(Me.Lbl_Chn27_PF_Val, 5, 1)
        Me.TableLayoutPanel59.Controls.Add(Me.Lbl_Chn27_Tn_Val, 6, 1)
        Me.TableLayoutPanel59.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel59.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel59.Name = "TableLayoutPanel59"
        Me.TableLayoutPanel59.RowCount = 2
        Me.TableLayoutPanel59.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel59.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel59.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel59.TabIndex = 26
        '
        'Lbl_Chn27_P_Val
        '
        Me.Lbl_Chn27_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn27_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn27_P_Val.Name = "Lbl_Chn27_P_Val"
        Me.Lbl_Chn27_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn27_P_Val.TabIndex = 7
        Me.Lbl_Chn27_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn27_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_I_Val
        '
        Me.Lbl_Chn27_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn27_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn27_I_Val.Name = "Lbl_Chn27_I_Val"
        Me.Lbl_Chn27_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn27_I_Val.TabIndex = 6
        Me.Lbl_Chn27_I_Val.Text = "0.0 A"
        Me.Lbl_Chn27_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_V_Val
        '
        Me.Lbl_Chn27_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn27_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn27_V_Val.Name = "Lbl_Chn27_V_Val"
        Me.Lbl_Chn27_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn27_V_Val.TabIndex = 5
        Me.Lbl_Chn27_V_Val.Tag = ""
        Me.Lbl_Chn27_V_Val.Text = "0.0 V"
        Me.Lbl_Chn27_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label625
        '
        Me.Label625.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label625.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label625.Location = New System.Drawing.Point(260, 1)
        Me.Label625.Name = "Label625"
        Me.Label625.Size = New System.Drawing.Size(121, 33)
        Me.Label625.TabIndex = 4
        Me.Label625.Text = "Active Power (P)"
        Me.Label625.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_I_Cap
        '
        Me.Lbl_Chn27_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn27_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn27_I_Cap.Name = "Lbl_Chn27_I_Cap"
        Me.Lbl_Chn27_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn27_I_Cap.TabIndex = 3
        Me.Lbl_Chn27_I_Cap.Text = "I RMS"
        Me.Lbl_Chn27_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_V_Cap
        '
        Me.Lbl_Chn27_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn27_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn27_V_Cap.Name = "Lbl_Chn27_V_Cap"
        Me.Lbl_Chn27_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn27_V_Cap.TabIndex = 2
        Me.Lbl_Chn27_V_Cap.Text = "V-1"
        Me.Lbl_Chn27_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label628
        '
        Me.Label628.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label628.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label628.Location = New System.Drawing.Point(388, 1)
        Me.Label628.Name = "Label628"
        Me.Label628.Size = New System.Drawing.Size(121, 33)
        Me.Label628.TabIndex = 8
        Me.Label628.Text = "Reactive Power (Q)"
        Me.Label628.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label629
        '
        Me.Label629.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label629.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label629.Location = New System.Drawing.Point(516, 1)
        Me.Label629.Name = "Label629"
        Me.Label629.Size = New System.Drawing.Size(121, 33)
        Me.Label629.TabIndex = 9
        Me.Label629.Text = "Apparent Power (S)"
        Me.Label629.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label630
        '
        Me.Label630.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label630.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label630.Location = New System.Drawing.Point(644, 1)
        Me.Label630.Name = "Label630"
        Me.Label630.Size = New System.Drawing.Size(121, 33)
        Me.Label630.TabIndex = 10
        Me.Label630.Text = "Power Factor (PF)"
        Me.Label630.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label631
        '
        Me.Label631.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label631.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label631.Location = New System.Drawing.Point(772, 1)
        Me.Label631.Name = "Label631"
        Me.Label631.Size = New System.Drawing.Size(124, 33)
        Me.Label631.TabIndex = 11
        Me.Label631.Text = "Tangent (Tn)"
        Me.Label631.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_Q_Val
        '
        Me.Lbl_Chn27_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn27_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn27_Q_Val.Name = "Lbl_Chn27_Q_Val"
        Me.Lbl_Chn27_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn27_Q_Val.TabIndex = 12
        Me.Lbl_Chn27_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn27_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_S_Val
        '
        Me.Lbl_Chn27_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn27_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn27_S_Val.Name = "Lbl_Chn27_S_Val"
        Me.Lbl_Chn27_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn27_S_Val.TabIndex = 13
        Me.Lbl_Chn27_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn27_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_PF_Val
        '
        Me.Lbl_Chn27_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn27_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn27_PF_Val.Name = "Lbl_Chn27_PF_Val"
        Me.Lbl_Chn27_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn27_PF_Val.TabIndex = 14
        Me.Lbl_Chn27_PF_Val.Text = "0.000"
        Me.Lbl_Chn27_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn27_Tn_Val
        '
        Me.Lbl_Chn27_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn27_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn27_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn27_Tn_Val.Name = "Lbl_Chn27_Tn_Val"
        Me.Lbl_Chn27_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn27_Tn_Val.TabIndex = 15
        Me.Lbl_Chn27_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn27_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_27_1
        '
        Me.Lbl_Channel_27_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_27_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_27_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_27_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_27_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_27_1.Name = "Lbl_Channel_27_1"
        Me.Lbl_Channel_27_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_27_1.TabIndex = 27
        Me.Lbl_Channel_27_1.Text = "Channel 27"
        Me.Lbl_Channel_27_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel28
        '
        Me.TabPg_Channel28.Controls.Add(Me.TableLayoutPanel60)
        Me.TabPg_Channel28.Controls.Add(Me.Label645)
        Me.TabPg_Channel28.Controls.Add(Me.TableLayoutPanel61)
        Me.TabPg_Channel28.Controls.Add(Me.Lbl_Channel_28_1)
        Me.TabPg_Channel28.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel28.Name = "TabPg_Channel28"
        Me.TabPg_Channel28.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel28.TabIndex = 27
        Me.TabPg_Channel28.Text = "Channel 28"
        Me.TabPg_Channel28.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel60
        '
        Me.TableLayoutPanel60.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel60.ColumnCount = 4
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel60.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel60.Controls.Add(Me.Lbl_Chn28_Pi28_Val, 2, 1)
        Me.TableLayoutPanel60.Controls.Add(Me.Lbl_Chn28_dP_Val, 1, 1)
        Me.TableLayoutPanel60.Controls.Add(Me.Lbl_Chn28_dI_Val, 0, 1)
        Me.TableLayoutPanel60.Controls.Add(Me.Label640, 2, 0)
        Me.TableLayoutPanel60.Controls.Add(Me.Label641, 1, 0)
        Me.TableLayoutPanel60.Controls.Add(Me.Label642, 0, 0)
        Me.TableLayoutPanel60.Controls.Add(Me.Label643, 3, 0)
        Me.TableLayoutPanel60.Controls.Add(Me.Lbl_Chn28_Qc28_Val, 3, 1)
        Me.TableLayoutPanel60.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel60.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel60.Name = "TableLayoutPanel60"
        Me.TableLayoutPanel60.RowCount = 2
        Me.TableLayoutPanel60.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel60.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel60.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel60.TabIndex = 29
        '
        'Lbl_Chn28_Pi28_Val
        '
        Me.Lbl_Chn28_Pi28_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_Pi28_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn28_Pi28_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn28_Pi28_Val.Name = "Lbl_Chn28_Pi28_Val"
        Me.Lbl_Chn28_Pi28_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn28_Pi28_Val.TabIndex = 7
        Me.Lbl_Chn28_Pi28_Val.Text = "0.0 kWh"
        Me.Lbl_Chn28_Pi28_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_dP_Val
        '
        Me.Lbl_Chn28_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn28_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn28_dP_Val.Name = "Lbl_Chn28_dP_Val"
        Me.Lbl_Chn28_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn28_dP_Val.TabIndex = 6
        Me.Lbl_Chn28_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn28_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_dI_Val
        '
        Me.Lbl_Chn28_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn28_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn28_dI_Val.Name = "Lbl_Chn28_dI_Val"
        Me.Lbl_Chn28_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn28_dI_Val.TabIndex = 5
        Me.Lbl_Chn28_dI_Val.Tag = ""
        Me.Lbl_Chn28_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn28_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label640
        '
        Me.Label640.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label640.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label640.Location = New System.Drawing.Point(452, 1)
        Me.Label640.Name = "Label640"
        Me.Label640.Size = New System.Drawing.Size(217, 33)
        Me.Label640.TabIndex = 4
        Me.Label640.Text = "Pi28"
        Me.Label640.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label641
        '
        Me.Label641.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label641.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label641.Location = New System.Drawing.Point(228, 1)
        Me.Label641.Name = "Label641"
        Me.Label641.Size = New System.Drawing.Size(217, 33)
        Me.Label641.TabIndex = 3
        Me.Label641.Text = "dP"
        Me.Label641.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label642
        '
        Me.Label642.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label642.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label642.Location = New System.Drawing.Point(4, 1)
        Me.Label642.Name = "Label642"
        Me.Label642.Size = New System.Drawing.Size(217, 33)
        Me.Label642.TabIndex = 2
        Me.Label642.Text = "dI"
        Me.Label642.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label643
        '
        Me.Label643.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label643.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label643.Location = New System.Drawing.Point(676, 1)
        Me.Label643.Name = "Label643"
        Me.Label643.Size = New System.Drawing.Size(220, 33)
        Me.Label643.TabIndex = 8
        Me.Label643.Text = "Qc28"
        Me.Label643.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn28_Qc28_Val
        '
        Me.Lbl_Chn28_Qc28_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn28_Qc28_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn28_Qc28_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn28_Qc28_Val.Name = "Lbl_Chn28_Qc28_Val"
        Me.Lbl_Chn28_Qc28_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn28_Qc28_Val.TabIndex = 9
        Me.Lbl_Chn28_Qc28_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn28_Qc28_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    End Sub

End Class
End Namespace
