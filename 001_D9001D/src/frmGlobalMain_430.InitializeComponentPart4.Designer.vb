Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 4
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Chn4_Pi04_Val, 2, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Chn4_dP_Val, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Chn4_dI_Val, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Label57, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label58, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label59, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label60, 3, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Chn4_Qc04_Val, 3, 1)
        Me.TableLayoutPanel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel12.TabIndex = 25
        '
        'Lbl_Chn4_Pi04_Val
        '
        Me.Lbl_Chn4_Pi04_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_Pi04_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn4_Pi04_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn4_Pi04_Val.Name = "Lbl_Chn4_Pi04_Val"
        Me.Lbl_Chn4_Pi04_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn4_Pi04_Val.TabIndex = 7
        Me.Lbl_Chn4_Pi04_Val.Text = "0.0 kWh"
        Me.Lbl_Chn4_Pi04_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_dP_Val
        '
        Me.Lbl_Chn4_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn4_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn4_dP_Val.Name = "Lbl_Chn4_dP_Val"
        Me.Lbl_Chn4_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn4_dP_Val.TabIndex = 6
        Me.Lbl_Chn4_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn4_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_dI_Val
        '
        Me.Lbl_Chn4_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn4_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn4_dI_Val.Name = "Lbl_Chn4_dI_Val"
        Me.Lbl_Chn4_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn4_dI_Val.TabIndex = 5
        Me.Lbl_Chn4_dI_Val.Tag = ""
        Me.Lbl_Chn4_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn4_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(452, 1)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(217, 33)
        Me.Label57.TabIndex = 4
        Me.Label57.Text = "Pi04"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label58
        '
        Me.Label58.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(228, 1)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(217, 33)
        Me.Label58.TabIndex = 3
        Me.Label58.Text = "dP"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Me.Label59.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(4, 1)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(217, 33)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "dI"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label60
        '
        Me.Label60.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label60.Location = New System.Drawing.Point(676, 1)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(220, 33)
        Me.Label60.TabIndex = 8
        Me.Label60.Text = "Qc04"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_Qc04_Val
        '
        Me.Lbl_Chn4_Qc04_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_Qc04_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn4_Qc04_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn4_Qc04_Val.Name = "Lbl_Chn4_Qc04_Val"
        Me.Lbl_Chn4_Qc04_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn4_Qc04_Val.TabIndex = 9
        Me.Lbl_Chn4_Qc04_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn4_Qc04_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(19, 186)
        Me.Label63.Margin = New System.Windows.Forms.Padding(3)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(900, 25)
        Me.Label63.TabIndex = 24
        Me.Label63.Text = "Channel 4"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel13.ColumnCount = 7
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Chn4_P_Val, 2, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Chn4_I_Val, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Chn4_V_Val, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Label67, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Chn4_I_Cap, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Chn4_V_Cap, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label70, 3, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label71, 4, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label72, 5, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label73, 6, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Chn4_Q_Val, 3, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Chn4_S_Val, 4, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Chn4_PF_Val, 5, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Chn4_Tn_Val, 6, 1)
        Me.TableLayoutPanel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel13.TabIndex = 22
        '
        'Lbl_Chn4_P_Val
        '
        Me.Lbl_Chn4_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn4_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn4_P_Val.Name = "Lbl_Chn4_P_Val"
        Me.Lbl_Chn4_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn4_P_Val.TabIndex = 7
        Me.Lbl_Chn4_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn4_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_I_Val
        '
        Me.Lbl_Chn4_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn4_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn4_I_Val.Name = "Lbl_Chn4_I_Val"
        Me.Lbl_Chn4_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn4_I_Val.TabIndex = 6
        Me.Lbl_Chn4_I_Val.Text = "0.0 A"
        Me.Lbl_Chn4_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_V_Val
        '
        Me.Lbl_Chn4_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn4_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn4_V_Val.Name = "Lbl_Chn4_V_Val"
        Me.Lbl_Chn4_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn4_V_Val.TabIndex = 5
        Me.Lbl_Chn4_V_Val.Tag = ""
        Me.Lbl_Chn4_V_Val.Text = "0.0 V"
        Me.Lbl_Chn4_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label67
        '
        Me.Label67.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(260, 1)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(121, 33)
        Me.Label67.TabIndex = 4
        Me.Label67.Text = "Active Power (P)"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_I_Cap
        '
        Me.Lbl_Chn4_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn4_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn4_I_Cap.Name = "Lbl_Chn4_I_Cap"
        Me.Lbl_Chn4_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn4_I_Cap.TabIndex = 3
        Me.Lbl_Chn4_I_Cap.Text = "I RMS"
        Me.Lbl_Chn4_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_V_Cap
        '
        Me.Lbl_Chn4_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn4_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn4_V_Cap.Name = "Lbl_Chn4_V_Cap"
        Me.Lbl_Chn4_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn4_V_Cap.TabIndex = 2
        Me.Lbl_Chn4_V_Cap.Text = "V-1"
        Me.Lbl_Chn4_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label70
        '
        Me.Label70.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label70.Location = New System.Drawing.Point(388, 1)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(121, 33)
        Me.Label70.TabIndex = 8
        Me.Label70.Text = "Reactive Power (Q)"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label71
        '
        Me.Label71.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label71.Location = New System.Drawing.Point(516, 1)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(121, 33)
        Me.Label71.TabIndex = 9
        Me.Label71.Text = "Apparent Power (S)"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label72
        '
        Me.Label72.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label72.Location = New System.Drawing.Point(644, 1)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(121, 33)
        Me.Label72.TabIndex = 10
        Me.Label72.Text = "Power Factor (PF)"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label73
        '
        Me.Label73.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label73.Location = New System.Drawing.Point(772, 1)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(124, 33)
        Me.Label73.TabIndex = 11
        Me.Label73.Text = "Tangent (Tn)"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_Q_Val
        '
        Me.Lbl_Chn4_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn4_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn4_Q_Val.Name = "Lbl_Chn4_Q_Val"
        Me.Lbl_Chn4_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn4_Q_Val.TabIndex = 12
        Me.Lbl_Chn4_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn4_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_S_Val
        '
        Me.Lbl_Chn4_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn4_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn4_S_Val.Name = "Lbl_Chn4_S_Val"
        Me.Lbl_Chn4_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn4_S_Val.TabIndex = 13
        Me.Lbl_Chn4_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn4_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_PF_Val
        '
        Me.Lbl_Chn4_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn4_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn4_PF_Val.Name = "Lbl_Chn4_PF_Val"
        Me.Lbl_Chn4_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn4_PF_Val.TabIndex = 14
        Me.Lbl_Chn4_PF_Val.Text = "0.000"
        Me.Lbl_Chn4_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn4_Tn_Val
        '
        Me.Lbl_Chn4_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn4_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn4_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn4_Tn_Val.Name = "Lbl_Chn4_Tn_Val"
        Me.Lbl_Chn4_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn4_Tn_Val.TabIndex = 15
        Me.Lbl_Chn4_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn4_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_4_1
        '
        Me.Lbl_Channel_4_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_4_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_4_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_4_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_4_1.Name = "Lbl_Channel_4_1"
        Me.Lbl_Channel_4_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_4_1.TabIndex = 23
        Me.Lbl_Channel_4_1.Text = "Channel 4"
        Me.Lbl_Channel_4_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel5
        '
        Me.TabPg_Channel5.Controls.Add(Me.TableLayoutPanel14)
        Me.TabPg_Channel5.Controls.Add(Me.Label90)
        Me.TabPg_Channel5.Controls.Add(Me.TableLayoutPanel15)
        Me.TabPg_Channel5.Controls.Add(Me.Lbl_Channel_5_1)
        Me.TabPg_Channel5.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel5.Name = "TabPg_Channel5"
        Me.TabPg_Channel5.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel5.TabIndex = 4
        Me.TabPg_Channel5.Text = "Channel 5"
        Me.TabPg_Channel5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel14.ColumnCount = 4
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Chn5_Pi05_Val, 2, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Chn5_dP_Val, 1, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Chn5_dI_Val, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.Label85, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label86, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label87, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label88, 3, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Chn5_Qc05_Val, 3, 1)
        Me.TableLayoutPanel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 2
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel14.TabIndex = 25
        '
        'Lbl_Chn5_Pi05_Val
        '
        Me.Lbl_Chn5_Pi05_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_Pi05_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn5_Pi05_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn5_Pi05_Val.Name = "Lbl_Chn5_Pi05_Val"
        Me.Lbl_Chn5_Pi05_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn5_Pi05_Val.TabIndex = 7
        Me.Lbl_Chn5_Pi05_Val.Text = "0.0 kWh"
        Me.Lbl_Chn5_Pi05_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn5_dP_Val
        '
        Me.Lbl_Chn5_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn5_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn5_dP_Val.Name = "Lbl_Chn5_dP_Val"
        Me.Lbl_Chn5_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn5_dP_Val.TabIndex = 6
        Me.Lbl_Chn5_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn5_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn5_dI_Val
        '
        Me.Lbl_Chn5_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn5_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn5_dI_Val.Name = "Lbl_Chn5_dI_Val"
        Me.Lbl_Chn5_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn5_dI_Val.TabIndex = 5
        Me.Lbl_Chn5_dI_Val.Tag = ""
        Me.Lbl_Chn5_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn5_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label85
        '
        Me.Label85.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(452, 1)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(217, 33)
        Me.Label85.TabIndex = 4
        Me.Label85.Text = "Pi05"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label86
        '
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(228, 1)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(217, 33)
        Me.Label86.TabIndex = 3
        Me.Label86.Text = "dP"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label87
        '
        Me.Label87.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.Location = New System.Drawing.Point(4, 1)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(217, 33)
        Me.Label87.TabIndex = 2
        Me.Label87.Text = "dI"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label88
        '
        Me.Label88.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label88.Location = New System.Drawing.Point(676, 1)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(220, 33)
        Me.Label88.TabIndex = 8
        Me.Label88.Text = "Qc05"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn5_Qc05_Val
        '
        Me.Lbl_Chn5_Qc05_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_Qc05_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn5_Qc05_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn5_Qc05_Val.Name = "Lbl_Chn5_Qc05_Val"
        Me.Lbl_Chn5_Qc05_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn5_Qc05_Val.TabIndex = 9
        Me.Lbl_Chn5_Qc05_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn5_Qc05_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label90.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(19, 186)
        Me.Label90.Margin = New System.Windows.Forms.Padding(3)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(900, 25)
        Me.Label90.TabIndex = 24
        Me.Label90.Text = "Channel 5"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel15.ColumnCount = 7
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Chn5_P_Val, 2, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Chn5_I_Val, 1, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Chn5_V_Val, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Label94, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label95, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Chn5_V_Cap, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label97, 3, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label98, 4, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label99, 5, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label100, 6, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Chn5_Q_Val, 3, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Chn5_S_Val, 4, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Chn5_PF_Val, 5, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Chn5_Tn_Val, 6, 1)
        Me.TableLayoutPanel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 2
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel15.TabIndex = 22
        '
        'Lbl_Chn5_P_Val
        '
        Me.Lbl_Chn5_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn5_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn5_P_Val.Name = "Lbl_Chn5_P_Val"
        Me.Lbl_Chn5_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn5_P_Val.TabIndex = 7
        Me.Lbl_Chn5_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn5_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn5_I_Val
        '
        Me.Lbl_Chn5_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn5_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn5_I_Val.Name = "Lbl_Chn5_I_Val"
        Me.Lbl_Chn5_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn5_I_Val.TabIndex = 6
        Me.Lbl_Chn5_I_Val.Text = "0.0 A"
        Me.Lbl_Chn5_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn5_V_Val
        '
        Me.Lbl_Chn5_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn5_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn5_V_Val.Name = "Lbl_Chn5_V_Val"
        Me.Lbl_Chn5_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn5_V_Val.TabIndex = 5
        Me.Lbl_Chn5_V_Val.Tag = ""
        Me.Lbl_Chn5_V_Val.Text = "0.0 V"
        Me.Lbl_Chn5_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label94
        '
        Me.Label94.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(260, 1)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(121, 33)
        Me.Label94.TabIndex = 4
        Me.Label94.Text = "Active Power (P)"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label95
        '
        Me.Label95.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(132, 1)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(121, 33)
        Me.Label95.TabIndex = 3
        Me.Label95.Text = "I RMS"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn5_V_Cap
        '
        Me.Lbl_Chn5_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn5_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn5_V_Cap.Name = "Lbl_Chn5_V_Cap"
        Me.Lbl_Chn5_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn5_V_Cap.TabIndex = 2
        Me.Lbl_Chn5_V_Cap.Text = "V-1"
        Me.Lbl_Chn5_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label97
        '
        Me.Label97.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label97.Location = New System.Drawing.Point(388, 1)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(121, 33)
        Me.Label97.TabIndex = 8
        Me.Label97.Text = "Reactive Power (Q)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label98
        '
        Me.Label98.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label98.Location = New System.Drawing.Point(516, 1)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(121, 33)
        Me.Label98.TabIndex = 9
        Me.Label98.Text = "Apparent Power (S)"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label99
        '
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label99.Location = New System.Drawing.Point(644, 1)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(121, 33)
        Me.Label99.TabIndex = 10
        Me.Label99.Text = "Power Factor (PF)"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label100
        '
        Me.Label100.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label100.Location = New System.Drawing.Point(772, 1)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(124, 33)
        Me.Label100.TabIndex = 11
        Me.Label100.Text = "Tangent (Tn)"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn5_Q_Val
        '
        Me.Lbl_Chn5_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn5_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn5_Q_Val.Name = "Lbl_Chn5_Q_Val"
        Me.Lbl_Chn5_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn5_Q_Val.TabIndex = 12
        Me.Lbl_Chn5_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn5_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn5_S_Val
        '
        Me.Lbl_Chn5_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn5_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn5_S_Val.Name = "Lbl_Chn5_S_Val"
        Me.Lbl_Chn5_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn5_S_Val.TabIndex = 13
        Me.Lbl_Chn5_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn5_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn5_PF_Val
        '
        Me.Lbl_Chn5_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn5_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn5_PF_Val.Name = "Lbl_Chn5_PF_Val"
        Me.Lbl_Chn5_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn5_PF_Val.TabIndex = 14
        Me.Lbl_Chn5_PF_Val.Text = "0.000"
        Me.Lbl_Chn5_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn5_Tn_Val
        '
        Me.Lbl_Chn5_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn5_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn5_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn5_Tn_Val.Name = "Lbl_Chn5_Tn_Val"
        Me.Lbl_Chn5_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn5_Tn_Val.TabIndex = 15
        Me.Lbl_Chn5_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn5_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_5_1
        '
        Me.Lbl_Channel_5_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_5_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_5_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_5_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_5_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_5_1.Name = "Lbl_Channel_5_1"
        Me.Lbl_Channel_5_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_5_1.TabIndex = 23
        Me.Lbl_Channel_5_1.Text = "Channel 5"
        Me.Lbl_Channel_5_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel6
        '
        Me.TabPg_Channel6.Controls.Add(Me.TableLayoutPanel16)
        Me.TabPg_Channel6.Controls.Add(Me.Label114)
        Me.TabPg_Channel6.Controls.Add(Me.TableLayoutPanel17)
        Me.TabPg_Channel6.Controls.Add(Me.Lbl_Channel_6_1)
        Me.TabPg_Channel6.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel6.Name = "TabPg_Channel6"
        Me.TabPg_Channel6.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel6.TabIndex = 5
        Me.TabPg_Channel6.Text = "Channel 6"
        Me.TabPg_Channel6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel16.ColumnCount = 4
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.Lbl_Chn6_Pi06_Val, 2, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Lbl_Chn6_dP_Val, 1, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Lbl_Chn6_dI_Val, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Label109, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label110, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label111, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label112, 3, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Lbl_Chn6_Qc06_Val, 3, 1)
        Me.TableLayoutPanel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 2
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel16.TabIndex = 25
        '
        'Lbl_Chn6_Pi06_Val
        '
        Me.Lbl_Chn6_Pi06_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_Pi06_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn6_Pi06_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn6_Pi06_Val.Name = "Lbl_Chn6_Pi06_Val"
        Me.Lbl_Chn6_Pi06_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn6_Pi06_Val.TabIndex = 7
        Me.Lbl_Chn6_Pi06_Val.Text = "0.0 kWh"
        Me.Lbl_Chn6_Pi06_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_dP_Val
        '
        Me.Lbl_Chn6_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn6_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn6_dP_Val.Name = "Lbl_Chn6_dP_Val"
        Me.Lbl_Chn6_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn6_dP_Val.TabIndex = 6
        Me.Lbl_Chn6_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn6_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn6_dI_Val
        '
        Me.Lbl_Chn6_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn6_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn6_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn6_dI_Val.Name = "Lbl_Chn6_dI_Val"
        Me.Lbl_Chn6_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn6_dI_Val.TabIndex = 5
        Me.Lbl_Chn6_dI_Val.Tag = ""
        Me.Lbl_Chn6_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn6_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label109
        '
        Me.Label109.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(452, 1)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(217, 33)
        Me.Label109.TabIndex = 4
        Me.Label109.Text = "Pi06"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label110
        '
        Me.Label110.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

End Class
End Namespace
