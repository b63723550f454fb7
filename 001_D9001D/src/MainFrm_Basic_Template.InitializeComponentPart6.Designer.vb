Namespace D9001D
Partial Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'Lbl_Gen_Nm_kVA_Tot
        '
        Me.Lbl_Gen_Nm_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_kVA_L3
        '
        Me.Lbl_Gen_Val_kVA_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_kVA_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kVA_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Gen_Val_kVA_L3.Name = "Lbl_Gen_Val_kVA_L3"
        Me.Lbl_Gen_Val_kVA_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kVA_L3.TabIndex = 7
        Me.Lbl_Gen_Val_kVA_L3.Text = "0.0 kVA"
        Me.Lbl_Gen_Val_kVA_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_kVA_L2
        '
        Me.Lbl_Gen_Val_kVA_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_kVA_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kVA_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Gen_Val_kVA_L2.Name = "Lbl_Gen_Val_kVA_L2"
        Me.Lbl_Gen_Val_kVA_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kVA_L2.TabIndex = 6
        Me.Lbl_Gen_Val_kVA_L2.Text = "0.0 kVA"
        Me.Lbl_Gen_Val_kVA_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_kVA_L1
        '
        Me.Lbl_Gen_Val_kVA_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_kVA_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kVA_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_kVA_L1.Name = "Lbl_Gen_Val_kVA_L1"
        Me.Lbl_Gen_Val_kVA_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kVA_L1.TabIndex = 5
        Me.Lbl_Gen_Val_kVA_L1.Text = "0.0 kVA"
        Me.Lbl_Gen_Val_kVA_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kVA_L3
        '
        Me.Lbl_Gen_Nm_kVA_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_kVA_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kVA_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Gen_Nm_kVA_L3.Name = "Lbl_Gen_Nm_kVA_L3"
        Me.Lbl_Gen_Nm_kVA_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kVA_L3.TabIndex = 4
        Me.Lbl_Gen_Nm_kVA_L3.Text = "L3"
        Me.Lbl_Gen_Nm_kVA_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kVA_L2
        '
        Me.Lbl_Gen_Nm_kVA_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_kVA_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kVA_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Gen_Nm_kVA_L2.Name = "Lbl_Gen_Nm_kVA_L2"
        Me.Lbl_Gen_Nm_kVA_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kVA_L2.TabIndex = 3
        Me.Lbl_Gen_Nm_kVA_L2.Text = "L2"
        Me.Lbl_Gen_Nm_kVA_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kVA_L1
        '
        Me.Lbl_Gen_Nm_kVA_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_kVA_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kVA_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_kVA_L1.Name = "Lbl_Gen_Nm_kVA_L1"
        Me.Lbl_Gen_Nm_kVA_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kVA_L1.TabIndex = 2
        Me.Lbl_Gen_Nm_kVA_L1.Text = "L1"
        Me.Lbl_Gen_Nm_kVA_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Gen_FrqNCur
        '
        Me.TblLytPnl_Gen_FrqNCur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_FrqNCur.ColumnCount = 2
        Me.TblLytPnl_Gen_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TblLytPnl_Gen_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 403.0!))
        Me.TblLytPnl_Gen_FrqNCur.Controls.Add(Me.Lbl_Gen_Val_Hz_NA, 0, 1)
        Me.TblLytPnl_Gen_FrqNCur.Controls.Add(Me.Lbl_Gen_Nm_Hz_NA, 0, 0)
        Me.TblLytPnl_Gen_FrqNCur.Controls.Add(Me.Lbl_Gen_Nm_A_NCur, 1, 0)
        Me.TblLytPnl_Gen_FrqNCur.Controls.Add(Me.Lbl_Gen_Val_A_NCur, 1, 1)
        Me.TblLytPnl_Gen_FrqNCur.Location = New System.Drawing.Point(15, 350)
        Me.TblLytPnl_Gen_FrqNCur.Name = "TblLytPnl_Gen_FrqNCur"
        Me.TblLytPnl_Gen_FrqNCur.RowCount = 2
        Me.TblLytPnl_Gen_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_FrqNCur.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Gen_FrqNCur.TabIndex = 0
        '
        'Lbl_Gen_Val_Hz_NA
        '
        Me.Lbl_Gen_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_Hz_NA.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_Hz_NA.Name = "Lbl_Gen_Val_Hz_NA"
        Me.Lbl_Gen_Val_Hz_NA.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Gen_Val_Hz_NA.TabIndex = 9
        Me.Lbl_Gen_Val_Hz_NA.Text = "0.0 Hz"
        Me.Lbl_Gen_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_Hz_NA
        '
        Me.Lbl_Gen_Nm_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_Hz_NA.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_Hz_NA.Name = "Lbl_Gen_Nm_Hz_NA"
        Me.Lbl_Gen_Nm_Hz_NA.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_Gen_Nm_Hz_NA.TabIndex = 2
        Me.Lbl_Gen_Nm_Hz_NA.Text = "Frequency"
        Me.Lbl_Gen_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_A_NCur
        '
        Me.Lbl_Gen_Nm_A_NCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_A_NCur.Location = New System.Drawing.Point(163, 1)
        Me.Lbl_Gen_Nm_A_NCur.Name = "Lbl_Gen_Nm_A_NCur"
        Me.Lbl_Gen_Nm_A_NCur.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_Gen_Nm_A_NCur.TabIndex = 3
        Me.Lbl_Gen_Nm_A_NCur.Text = "Neutral Curr."
        Me.Lbl_Gen_Nm_A_NCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_A_NCur
        '
        Me.Lbl_Gen_Val_A_NCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_A_NCur.Location = New System.Drawing.Point(163, 25)
        Me.Lbl_Gen_Val_A_NCur.Name = "Lbl_Gen_Val_A_NCur"
        Me.Lbl_Gen_Val_A_NCur.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Gen_Val_A_NCur.TabIndex = 10
        Me.Lbl_Gen_Val_A_NCur.Text = "0.0 A"
        Me.Lbl_Gen_Val_A_NCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Gen_Pf
        '
        Me.TblLytPnl_Gen_Pf.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_Pf.ColumnCount = 4
        Me.TblLytPnl_Gen_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Gen_Pf.Controls.Add(Me.Lbl_Gen_Nm_Pf_L1, 0, 0)
        Me.TblLytPnl_Gen_Pf.Controls.Add(Me.Lbl_Gen_Val_Pf_Tot, 3, 1)
        Me.TblLytPnl_Gen_Pf.Controls.Add(Me.Lbl_Gen_Nm_Pf_Tot, 3, 0)
        Me.TblLytPnl_Gen_Pf.Controls.Add(Me.Lbl_Gen_Val_Pf_L1, 0, 1)
        Me.TblLytPnl_Gen_Pf.Controls.Add(Me.Lbl_Gen_Nm_Pf_L2, 1, 0)
        Me.TblLytPnl_Gen_Pf.Controls.Add(Me.Lbl_Gen_Val_Pf_L2, 1, 1)
        Me.TblLytPnl_Gen_Pf.Controls.Add(Me.Lbl_Gen_Nm_Pf_L3, 2, 0)
        Me.TblLytPnl_Gen_Pf.Controls.Add(Me.Lbl_Gen_Val_Pf_L3, 2, 1)
        Me.TblLytPnl_Gen_Pf.Location = New System.Drawing.Point(350, 350)
        Me.TblLytPnl_Gen_Pf.Name = "TblLytPnl_Gen_Pf"
        Me.TblLytPnl_Gen_Pf.RowCount = 2
        Me.TblLytPnl_Gen_Pf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_Pf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_Pf.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Gen_Pf.TabIndex = 0
        '
        'Lbl_Gen_Nm_Pf_L1
        '
        Me.Lbl_Gen_Nm_Pf_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_Pf_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_Pf_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_Pf_L1.Name = "Lbl_Gen_Nm_Pf_L1"
        Me.Lbl_Gen_Nm_Pf_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_Pf_L1.TabIndex = 8
        Me.Lbl_Gen_Nm_Pf_L1.Text = "L1"
        Me.Lbl_Gen_Nm_Pf_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_Pf_Tot
        '
        Me.Lbl_Gen_Val_Pf_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_Pf_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Gen_Val_Pf_Tot.Name = "Lbl_Gen_Val_Pf_Tot"
        Me.Lbl_Gen_Val_Pf_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_Pf_Tot.TabIndex = 8
        Me.Lbl_Gen_Val_Pf_Tot.Text = "0.00"
        Me.Lbl_Gen_Val_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_Pf_Tot
        '
        Me.Lbl_Gen_Nm_Pf_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_Pf_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Gen_Nm_Pf_Tot.Name = "Lbl_Gen_Nm_Pf_Tot"
        Me.Lbl_Gen_Nm_Pf_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_Pf_Tot.TabIndex = 4
        Me.Lbl_Gen_Nm_Pf_Tot.Text = "Total"
        Me.Lbl_Gen_Nm_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_Pf_L1
        '
        Me.Lbl_Gen_Val_Pf_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_Pf_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_Pf_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_Pf_L1.Name = "Lbl_Gen_Val_Pf_L1"
        Me.Lbl_Gen_Val_Pf_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_Pf_L1.TabIndex = 5
        Me.Lbl_Gen_Val_Pf_L1.Text = "0.00"
        Me.Lbl_Gen_Val_Pf_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_Pf_L2
        '
        Me.Lbl_Gen_Nm_Pf_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_Pf_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_Pf_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Gen_Nm_Pf_L2.Name = "Lbl_Gen_Nm_Pf_L2"
        Me.Lbl_Gen_Nm_Pf_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_Pf_L2.TabIndex = 9
        Me.Lbl_Gen_Nm_Pf_L2.Text = "L2"
        Me.Lbl_Gen_Nm_Pf_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_Pf_L2
        '
        Me.Lbl_Gen_Val_Pf_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_Pf_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_Pf_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Gen_Val_Pf_L2.Name = "Lbl_Gen_Val_Pf_L2"
        Me.Lbl_Gen_Val_Pf_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_Pf_L2.TabIndex = 6
        Me.Lbl_Gen_Val_Pf_L2.Text = "0.00"
        Me.Lbl_Gen_Val_Pf_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_Pf_L3
        '
        Me.Lbl_Gen_Nm_Pf_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_Pf_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_Pf_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Gen_Nm_Pf_L3.Name = "Lbl_Gen_Nm_Pf_L3"
        Me.Lbl_Gen_Nm_Pf_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_Pf_L3.TabIndex = 11
        Me.Lbl_Gen_Nm_Pf_L3.Text = "L3"
        Me.Lbl_Gen_Nm_Pf_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_Pf_L3
        '
        Me.Lbl_Gen_Val_Pf_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_Pf_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_Pf_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Gen_Val_Pf_L3.Name = "Lbl_Gen_Val_Pf_L3"
        Me.Lbl_Gen_Val_Pf_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_Pf_L3.TabIndex = 7
        Me.Lbl_Gen_Val_Pf_L3.Text = "0.00"
        Me.Lbl_Gen_Val_Pf_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Cap_P
        '
        Me.Lbl_Gen_Cap_P.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Gen_Cap_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Gen_Cap_P.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Cap_P.Location = New System.Drawing.Point(350, 20)
        Me.Lbl_Gen_Cap_P.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Gen_Cap_P.Name = "Lbl_Gen_Cap_P"
        Me.Lbl_Gen_Cap_P.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Gen_Cap_P.TabIndex = 2
        Me.Lbl_Gen_Cap_P.Text = "Active Power (P)"
        Me.Lbl_Gen_Cap_P.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Cap_PhtN
        '
        Me.Lbl_Gen_Cap_PhtN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Gen_Cap_PhtN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Gen_Cap_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Cap_PhtN.Location = New System.Drawing.Point(15, 20)
        Me.Lbl_Gen_Cap_PhtN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Gen_Cap_PhtN.Name = "Lbl_Gen_Cap_PhtN"
        Me.Lbl_Gen_Cap_PhtN.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Gen_Cap_PhtN.TabIndex = 2
        Me.Lbl_Gen_Cap_PhtN.Text = "Phase To Neutral Voltages"
        Me.Lbl_Gen_Cap_PhtN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Cap_PhtPh
        '
        Me.Lbl_Gen_Cap_PhtPh.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Gen_Cap_PhtPh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Gen_Cap_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Cap_PhtPh.Location = New System.Drawing.Point(15, 120)
        Me.Lbl_Gen_Cap_PhtPh.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Gen_Cap_PhtPh.Name = "Lbl_Gen_Cap_PhtPh"
        Me.Lbl_Gen_Cap_PhtPh.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Gen_Cap_PhtPh.TabIndex = 2
        Me.Lbl_Gen_Cap_PhtPh.Text = "Phase To Phase Voltages"
        Me.Lbl_Gen_Cap_PhtPh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Cap_Q
        '
        Me.Lbl_Gen_Cap_Q.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Gen_Cap_Q.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Gen_Cap_Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Cap_Q.Location = New System.Drawing.Point(350, 120)
        Me.Lbl_Gen_Cap_Q.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Gen_Cap_Q.Name = "Lbl_Gen_Cap_Q"
        Me.Lbl_Gen_Cap_Q.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Gen_Cap_Q.TabIndex = 2
        Me.Lbl_Gen_Cap_Q.Text = "Reactive Power (Q)"
        Me.Lbl_Gen_Cap_Q.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Cap_Cur
        '
        Me.Lbl_Gen_Cap_Cur.BackColor = System.Drawing.Color.DarkKhaki
        Me.Lbl_Gen_Cap_Cur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Gen_Cap_Cur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Cap_Cur.Location = New System.Drawing.Point(15, 220)
        Me.Lbl_Gen_Cap_Cur.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Gen_Cap_Cur.Name = "Lbl_Gen_Cap_Cur"
        Me.Lbl_Gen_Cap_Cur.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Gen_Cap_Cur.TabIndex = 2
        Me.Lbl_Gen_Cap_Cur.Text = "Currents"
        Me.Lbl_Gen_Cap_Cur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Cap_S
        '
        Me.Lbl_Gen_Cap_S.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Gen_Cap_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Gen_Cap_S.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Cap_S.Location = New System.Drawing.Point(350, 220)
        Me.Lbl_Gen_Cap_S.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Gen_Cap_S.Name = "Lbl_Gen_Cap_S"
        Me.Lbl_Gen_Cap_S.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Gen_Cap_S.TabIndex = 2
        Me.Lbl_Gen_Cap_S.Text = "Apparent  Power (S)"
        Me.Lbl_Gen_Cap_S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Cap_FrqNCur
        '
        Me.Lbl_Gen_Cap_FrqNCur.BackColor = System.Drawing.Color.LightSlateGray
        Me.Lbl_Gen_Cap_FrqNCur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Gen_Cap_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Cap_FrqNCur.Location = New System.Drawing.Point(15, 320)
        Me.Lbl_Gen_Cap_FrqNCur.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Gen_Cap_FrqNCur.Name = "Lbl_Gen_Cap_FrqNCur"
        Me.Lbl_Gen_Cap_FrqNCur.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Gen_Cap_FrqNCur.TabIndex = 2
        Me.Lbl_Gen_Cap_FrqNCur.Text = "Frequency / Neutral Current"
        Me.Lbl_Gen_Cap_FrqNCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Cap_Pf
        '
        Me.Lbl_Gen_Cap_Pf.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Gen_Cap_Pf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Gen_Cap_Pf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Cap_Pf.Location = New System.Drawing.Point(350, 320)
        Me.Lbl_Gen_Cap_Pf.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Gen_Cap_Pf.Name = "Lbl_Gen_Cap_Pf"
        Me.Lbl_Gen_Cap_Pf.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Gen_Cap_Pf.TabIndex = 2
        Me.Lbl_Gen_Cap_Pf.Text = "Power Factor"
        Me.Lbl_Gen_Cap_Pf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TbPg_EngineScd
        '
        Me.TbPg_EngineScd.Controls.Add(Me.TblLytPnl_Engine_ChrgV)
        Me.TbPg_EngineScd.Controls.Add(Me.Lbl_Engine_Cap_ChrgV)
        Me.TbPg_EngineScd.Controls.Add(Me.TblLytPnl_Engine_CnpTemp)
        Me.TbPg_EngineScd.Controls.Add(Me.Lbl_Engine_Cap_CnpTemp)
        Me.TbPg_EngineScd.Controls.Add(Me.TblLytPnl_Engine_EngTemp)
        Me.TbPg_EngineScd.Controls.Add(Me.TblLytPnl_Engine_EngSpd)
        Me.TbPg_EngineScd.Controls.Add(Me.TblLytPnl_Engine_FLvl)
        Me.TbPg_EngineScd.Controls.Add(Me.TblLytPnl_Engine_OilTemp)
        Me.TbPg_EngineScd.Controls.Add(Me.TblLytPnl_Engine_BatV)
        Me.TbPg_EngineScd.Controls.Add(Me.TblLytPnl_Engine_OilPrs)
        Me.TbPg_EngineScd.Controls.Add(Me.Lbl_Engine_Cap_OilPrs)
        Me.TbPg_EngineScd.Controls.Add(Me.Lbl_Engine_Cap_BatV)
        Me.TbPg_EngineScd.Controls.Add(Me.Lbl_Engine_Cap_FlLvl)
        Me.TbPg_EngineScd.Controls.Add(Me.Lbl_Engine_Cap_OilTemp)
        Me.TbPg_EngineScd.Controls.Add(Me.Lbl_Engine_Cap_EngSpd)
        Me.TbPg_EngineScd.Controls.Add(Me.Lbl_Engine_Cap_EngTemp)
        Me.TbPg_EngineScd.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_EngineScd.Name = "TbPg_EngineScd"
        Me.TbPg_EngineScd.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_EngineScd.Size = New System.Drawing.Size(908, 635)
        Me.TbPg_EngineScd.TabIndex = 2
        Me.TbPg_EngineScd.Tag = "2"
        Me.TbPg_EngineScd.Text = "Engine"
        Me.TbPg_EngineScd.UseVisualStyleBackColor = True
        '
        'TblLytPnl_Engine_ChrgV
        '
        Me.TblLytPnl_Engine_ChrgV.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Engine_ChrgV.ColumnCount = 1
        Me.TblLytPnl_Engine_ChrgV.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 486.0!))
        Me.TblLytPnl_Engine_ChrgV.Controls.Add(Me.Lbl_Engine_Val_V_ChrgV, 0, 0)
        Me.TblLytPnl_Engine_ChrgV.Location = New System.Drawing.Point(275, 50)
        Me.TblLytPnl_Engine_ChrgV.Name = "TblLytPnl_Engine_ChrgV"
        Me.TblLytPnl_Engine_ChrgV.RowCount = 1
        Me.TblLytPnl_Engine_ChrgV.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Engine_ChrgV.Size = New System.Drawing.Size(243, 25)
        Me.TblLytPnl_Engine_ChrgV.TabIndex = 5
        '
        'Lbl_Engine_Val_V_ChrgV
        '
        Me.Lbl_Engine_Val_V_ChrgV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_V_ChrgV.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Engine_Val_V_ChrgV.Name = "Lbl_Engine_Val_V_ChrgV"
        Me.Lbl_Engine_Val_V_ChrgV.Size = New System.Drawing.Size(237, 23)
        Me.Lbl_Engine_Val_V_ChrgV.TabIndex = 8
        Me.Lbl_Engine_Val_V_ChrgV.Text = "0.0 V"
        Me.Lbl_Engine_Val_V_ChrgV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Cap_ChrgV
        '
        Me.Lbl_Engine_Cap_ChrgV.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Lbl_Engine_Cap_ChrgV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Engine_Cap_ChrgV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Cap_ChrgV.Location = New System.Drawing.Point(275, 20)
        Me.Lbl_Engine_Cap_ChrgV.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Engine_Cap_ChrgV.Name = "Lbl_Engine_Cap_ChrgV"
        Me.Lbl_Engine_Cap_ChrgV.Size = New System.Drawing.Size(243, 25)
        Me.Lbl_Engine_Cap_ChrgV.TabIndex = 6
        Me.Lbl_Engine_Cap_ChrgV.Text = "Charge Voltage"
        Me.Lbl_Engine_Cap_ChrgV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Engine_CnpTemp
        '
        Me.TblLytPnl_Engine_CnpTemp.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Engine_CnpTemp.ColumnCount = 2
        Me.TblLytPnl_Engine_CnpTemp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TblLytPnl_Engine_CnpTemp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 365.0!))
        Me.TblLytPnl_Engine_CnpTemp.Controls.Add(Me.Lbl_Engine_Val_F_CnpTemp, 1, 0)
        Me.TblLytPnl_Engine_CnpTemp.Controls.Add(Me.Lbl_Engine_Val_C_CnpTemp, 0, 0)
        Me.TblLytPnl_Engine_CnpTemp.Location = New System.Drawing.Point(275, 275)
        Me.TblLytPnl_Engine_CnpTemp.Name = "TblLytPnl_Engine_CnpTemp"
        Me.TblLytPnl_Engine_CnpTemp.RowCount = 1
        Me.TblLytPnl_Engine_CnpTemp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Engine_CnpTemp.Size = New System.Drawing.Size(243, 25)
        Me.TblLytPnl_Engine_CnpTemp.TabIndex = 3
        '
        'Lbl_Engine_Val_F_CnpTemp
        '
        Me.Lbl_Engine_Val_F_CnpTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_F_CnpTemp.Location = New System.Drawing.Point(125, 1)
        Me.Lbl_Engine_Val_F_CnpTemp.Name = "Lbl_Engine_Val_F_CnpTemp"
        Me.Lbl_Engine_Val_F_CnpTemp.Size = New System.Drawing.Size(116, 23)
        Me.Lbl_Engine_Val_F_CnpTemp.TabIndex = 8
        Me.Lbl_Engine_Val_F_CnpTemp.Text = "0.0 °F"
        Me.Lbl_Engine_Val_F_CnpTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Val_C_CnpTemp
        '
        Me.Lbl_Engine_Val_C_CnpTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Engine_Val_C_CnpTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_C_CnpTemp.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Engine_Val_C_CnpTemp.Name = "Lbl_Engine_Val_C_CnpTemp"
        Me.Lbl_Engine_Val_C_CnpTemp.Size = New System.Drawing.Size(114, 23)
        Me.Lbl_Engine_Val_C_CnpTemp.TabIndex = 8
        Me.Lbl_Engine_Val_C_CnpTemp.Text = "0.0 °C"
        Me.Lbl_Engine_Val_C_CnpTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Cap_CnpTemp
        '
        Me.Lbl_Engine_Cap_CnpTemp.BackColor = System.Drawing.Color.OrangeRed
        Me.Lbl_Engine_Cap_CnpTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Engine_Cap_CnpTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Cap_CnpTemp.Location = New System.Drawing.Point(275, 245)
        Me.Lbl_Engine_Cap_CnpTemp.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Engine_Cap_CnpTemp.Name = "Lbl_Engine_Cap_CnpTemp"
        Me.Lbl_Engine_Cap_CnpTemp.Size = New System.Drawing.Size(243, 25)
        Me.Lbl_Engine_Cap_CnpTemp.TabIndex = 4
        Me.Lbl_Engine_Cap_CnpTemp.Text = "Canopy Temperature"
        Me.Lbl_Engine_Cap_CnpTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Engine_EngTemp
        '
        Me.TblLytPnl_Engine_EngTemp.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Engine_EngTemp.ColumnCount = 2
        Me.TblLytPnl_Engine_EngTemp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TblLytPnl_Engine_EngTemp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 365.0!))
        Me.TblLytPnl_Engine_EngTemp.Controls.Add(Me.Lbl_Engine_Val_F_EngTemp, 1, 0)
        Me.TblLytPnl_Engine_EngTemp.Controls.Add(Me.Lbl_Engine_Val_C_EngTemp, 0, 0)
        Me.TblLytPnl_Engine_EngTemp.Location = New System.Drawing.Point(275, 125)
        Me.TblLytPnl_Engine_EngTemp.Name = "TblLytPnl_Engine_EngTemp"
        Me.TblLytPnl_Engine_EngTemp.RowCount = 1
        Me.TblLytPnl_Engine_EngTemp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Engine_EngTemp.Size = New System.Drawing.Size(243, 25)
        Me.TblLytPnl_Engine_EngTemp.TabIndex = 0
        '
        'Lbl_Engine_Val_F_EngTemp
        '
        Me.Lbl_Engine_Val_F_EngTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_F_EngTemp.Location = New System.Drawing.Point(125, 1)
        Me.Lbl_Engine_Val_F_EngTemp.Name = "Lbl_Engine_Val_F_EngTemp"
        Me.Lbl_Engine_Val_F_EngTemp.Size = New System.Drawing.Size(116, 23)
        Me.Lbl_Engine_Val_F_EngTemp.TabIndex = 8
        Me.Lbl_Engine_Val_F_EngTemp.Text = "0.0 °F"
        Me.Lbl_Engine_Val_F_EngTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Val_C_EngTemp
        '
        Me.Lbl_Engine_Val_C_EngTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Engine_Val_C_EngTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_C_EngTemp.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Engine_Val_C_EngTemp.Name = "Lbl_Engine_Val_C_EngTemp"
        Me.Lbl_Engine_Val_C_EngTemp.Size = New System.Drawing.Size(114, 23)
        Me.Lbl_Engine_Val_C_EngTemp.TabIndex = 8
        Me.Lbl_Engine_Val_C_EngTemp.Text = "0.0 °C"
        Me.Lbl_Engine_Val_C_EngTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Engine_EngSpd
        '
        Me.TblLytPnl_Engine_EngSpd.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Engine_EngSpd.ColumnCount = 1
        Me.TblLytPnl_Engine_EngSpd.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 486.0!))
        Me.TblLytPnl_Engine_EngSpd.Controls.Add(Me.Lbl_Engine_Val_Rpm_EngSpd, 0, 0)
        Me.TblLytPnl_Engine_EngSpd.Location = New System.Drawing.Point(15, 125)
        Me.TblLytPnl_Engine_EngSpd.Name = "TblLytPnl_Engine_EngSpd"
        Me.TblLytPnl_Engine_EngSpd.RowCount = 1
        Me.TblLytPnl_Engine_EngSpd.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Engine_EngSpd.Size = New System.Drawing.Size(243, 25)
        Me.TblLytPnl_Engine_EngSpd.TabIndex = 0
        '
        'Lbl_Engine_Val_Rpm_EngSpd
        '
        Me.Lbl_Engine_Val_Rpm_EngSpd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_Rpm_EngSpd.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Engine_Val_Rpm_EngSpd.Name = "Lbl_Engine_Val_Rpm_EngSpd"
        Me.Lbl_Engine_Val_Rpm_EngSpd.Size = New System.Drawing.Size(236, 23)
        Me.Lbl_Engine_Val_Rpm_EngSpd.TabIndex = 8
        Me.Lbl_Engine_Val_Rpm_EngSpd.Text = "0.0 Rpm"
        Me.Lbl_Engine_Val_Rpm_EngSpd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Engine_FLvl
        '
        Me.TblLytPnl_Engine_FLvl.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Engine_FLvl.ColumnCount = 1
        Me.TblLytPnl_Engine_FLvl.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 486.0!))
        Me.TblLytPnl_Engine_FLvl.Controls.Add(Me.Lbl_Engine_Val_Prc_FlLvl, 0, 0)
        Me.TblLytPnl_Engine_FLvl.Location = New System.Drawing.Point(15, 275)
        Me.TblLytPnl_Engine_FLvl.Name = "TblLytPnl_Engine_FLvl"
        Me.TblLytPnl_Engine_FLvl.RowCount = 1
        Me.TblLytPnl_Engine_FLvl.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Engine_FLvl.Size = New System.Drawing.Size(243, 25)
        Me.TblLytPnl_Engine_FLvl.TabIndex = 0
        '
        'Lbl_Engine_Val_Prc_FlLvl
        '
        Me.Lbl_Engine_Val_Prc_FlLvl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_Prc_FlLvl.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Engine_Val_Prc_FlLvl.Name = "Lbl_Engine_Val_Prc_FlLvl"
        Me.Lbl_Engine_Val_Prc_FlLvl.Size = New System.Drawing.Size(237, 23)
        Me.Lbl_Engine_Val_Prc_FlLvl.TabIndex = 8
        Me.Lbl_Engine_Val_Prc_FlLvl.Text = "0.0 %"
        Me.Lbl_Engine_Val_Prc_FlLvl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Engine_OilTemp
        '
        Me.TblLytPnl_Engine_OilTemp.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Engine_OilTemp.ColumnCount = 2
        Me.TblLytPnl_Engine_OilTemp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TblLytPnl_Engine_OilTemp.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 365.0!))
        Me.TblLytPnl_Engine_OilTemp.Controls.Add(Me.Lbl_Engine_Val_F_OilTemp, 1, 0)
        Me.TblLytPnl_Engine_OilTemp.Controls.Add(Me.Lbl_Engine_Val_C_OilTemp, 0, 0)
        Me.TblLytPnl_Engine_OilTemp.Location = New System.Drawing.Point(275, 200)
        Me.TblLytPnl_Engine_OilTemp.Name = "TblLytPnl_Engine_OilTemp"
        Me.TblLytPnl_Engine_OilTemp.RowCount = 1
        Me.TblLytPnl_Engine_OilTemp.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Engine_OilTemp.Size = New System.Drawing.Size(243, 25)
        Me.TblLytPnl_Engine_OilTemp.TabIndex = 0
        '
        'Lbl_Engine_Val_F_OilTemp
        '
        Me.Lbl_Engine_Val_F_OilTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_F_OilTemp.Location = New System.Drawing.Point(125, 1)
        Me.Lbl_Engine_Val_F_OilTemp.Name = "Lbl_Engine_Val_F_OilTemp"
        Me.Lbl_Engine_Val_F_OilTemp.Size = New System.Drawing.Size(116, 23)
        Me.Lbl_Engine_Val_F_OilTemp.TabIndex = 8
        Me.Lbl_Engine_Val_F_OilTemp.Text = "0.0 °F"
        Me.Lbl_Engine_Val_F_OilTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Val_C_OilTemp
        '
        Me.Lbl_Engine_Val_C_OilTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Engine_Val_C_OilTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_C_OilTemp.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Engine_Val_C_OilTemp.Name = "Lbl_Engine_Val_C_OilTemp"
        Me.Lbl_Engine_Val_C_OilTemp.Size = New System.Drawing.Size(114, 23)
        Me.Lbl_Engine_Val_C_OilTemp.TabIndex = 8
        Me.Lbl_Engine_Val_C_OilTemp.Text = "0.0 °C"
        Me.Lbl_Engine_Val_C_OilTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Engine_BatV
        '
        Me.TblLytPnl_Engine_BatV.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Engine_BatV.ColumnCount = 1
        Me.TblLytPnl_Engine_BatV.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 486.0!))
        Me.TblLytPnl_Engine_BatV.Controls.Add(Me.Lbl_Engine_Val_V_BatV, 0, 0)
        Me.TblLytPnl_Engine_BatV.Location = New System.Drawing.Point(15, 50)
        Me.TblLytPnl_Engine_BatV.Name = "TblLytPnl_Engine_BatV"
        Me.TblLytPnl_Engine_BatV.RowCount = 1
        Me.TblLytPnl_Engine_BatV.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Engine_BatV.Size = New System.Drawing.Size(243, 25)
        Me.TblLytPnl_Engine_BatV.TabIndex = 0
        '
        'Lbl_Engine_Val_V_BatV
        '
        Me.Lbl_Engine_Val_V_BatV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_V_BatV.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Engine_Val_V_BatV.Name = "Lbl_Engine_Val_V_BatV"
        Me.Lbl_Engine_Val_V_BatV.Size = New System.Drawing.Size(237, 23)
        Me.Lbl_Engine_Val_V_BatV.TabIndex = 8
        Me.Lbl_Engine_Val_V_BatV.Text = "0.0 V"
        Me.Lbl_Engine_Val_V_BatV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Engine_OilPrs
        '
        Me.TblLytPnl_Engine_OilPrs.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Engine_OilPrs.ColumnCount = 2
        Me.TblLytPnl_Engine_OilPrs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TblLytPnl_Engine_OilPrs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 365.0!))
        Me.TblLytPnl_Engine_OilPrs.Controls.Add(Me.Lbl_Engine_Val_Psi_OilPrs, 1, 0)
        Me.TblLytPnl_Engine_OilPrs.Controls.Add(Me.Lbl_Engine_Val_Bar_OilPrs, 0, 0)
        Me.TblLytPnl_Engine_OilPrs.Location = New System.Drawing.Point(15, 200)
        Me.TblLytPnl_Engine_OilPrs.Name = "TblLytPnl_Engine_OilPrs"
        Me.TblLytPnl_Engine_OilPrs.RowCount = 1
        Me.TblLytPnl_Engine_OilPrs.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Engine_OilPrs.Size = New System.Drawing.Size(243, 25)
        Me.TblLytPnl_Engine_OilPrs.TabIndex = 0
        '
        'Lbl_Engine_Val_Psi_OilPrs
        '
        Me.Lbl_Engine_Val_Psi_OilPrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_Psi_OilPrs.Location = New System.Drawing.Point(125, 1)
        Me.Lbl_Engine_Val_Psi_OilPrs.Name = "Lbl_Engine_Val_Psi_OilPrs"
        Me.Lbl_Engine_Val_Psi_OilPrs.Size = New System.Drawing.Size(116, 23)
        Me.Lbl_Engine_Val_Psi_OilPrs.TabIndex = 8
        Me.Lbl_Engine_Val_Psi_OilPrs.Text = "0.0 Psi"
        Me.Lbl_Engine_Val_Psi_OilPrs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Val_Bar_OilPrs
        '
        Me.Lbl_Engine_Val_Bar_OilPrs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Engine_Val_Bar_OilPrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Val_Bar_OilPrs.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Engine_Val_Bar_OilPrs.Name = "Lbl_Engine_Val_Bar_OilPrs"
        Me.Lbl_Engine_Val_Bar_OilPrs.Size = New System.Drawing.Size(114, 23)
        Me.Lbl_Engine_Val_Bar_OilPrs.TabIndex = 8
        Me.Lbl_Engine_Val_Bar_OilPrs.Text = "0.0 Bar"
        Me.Lbl_Engine_Val_Bar_OilPrs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Cap_OilPrs
        '
        Me.Lbl_Engine_Cap_OilPrs.BackColor = System.Drawing.Color.SteelBlue
        Me.Lbl_Engine_Cap_OilPrs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Engine_Cap_OilPrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Cap_OilPrs.Location = New System.Drawing.Point(15, 170)
        Me.Lbl_Engine_Cap_OilPrs.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Engine_Cap_OilPrs.Name = "Lbl_Engine_Cap_OilPrs"
        Me.Lbl_Engine_Cap_OilPrs.Size = New System.Drawing.Size(243, 25)
        Me.Lbl_Engine_Cap_OilPrs.TabIndex = 2
        Me.Lbl_Engine_Cap_OilPrs.Text = "Oil Pressure"
        Me.Lbl_Engine_Cap_OilPrs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Cap_BatV
        '
        Me.Lbl_Engine_Cap_BatV.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Engine_Cap_BatV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Engine_Cap_BatV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Cap_BatV.Location = New System.Drawing.Point(15, 20)
        Me.Lbl_Engine_Cap_BatV.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Engine_Cap_BatV.Name = "Lbl_Engine_Cap_BatV"
        Me.Lbl_Engine_Cap_BatV.Size = New System.Drawing.Size(243, 25)
        Me.Lbl_Engine_Cap_BatV.TabIndex = 2
        Me.Lbl_Engine_Cap_BatV.Text = "Battery Voltage"
        Me.Lbl_Engine_Cap_BatV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Cap_FlLvl
        '
        Me.Lbl_Engine_Cap_FlLvl.BackColor = System.Drawing.Color.DarkGray
        Me.Lbl_Engine_Cap_FlLvl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Engine_Cap_FlLvl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Cap_FlLvl.Location = New System.Drawing.Point(15, 245)
        Me.Lbl_Engine_Cap_FlLvl.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Engine_Cap_FlLvl.Name = "Lbl_Engine_Cap_FlLvl"
        Me.Lbl_Engine_Cap_FlLvl.Size = New System.Drawing.Size(243, 25)
        Me.Lbl_Engine_Cap_FlLvl.TabIndex = 2
        Me.Lbl_Engine_Cap_FlLvl.Text = "Fuel Level"
        Me.Lbl_Engine_Cap_FlLvl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Cap_OilTemp
        '
        Me.Lbl_Engine_Cap_OilTemp.BackColor = System.Drawing.Color.OrangeRed
        Me.Lbl_Engine_Cap_OilTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Engine_Cap_OilTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Cap_OilTemp.Location = New System.Drawing.Point(275, 170)
        Me.Lbl_Engine_Cap_OilTemp.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Engine_Cap_OilTemp.Name = "Lbl_Engine_Cap_OilTemp"
        Me.Lbl_Engine_Cap_OilTemp.Size = New System.Drawing.Size(243, 25)
        Me.Lbl_Engine_Cap_OilTemp.TabIndex = 2
        Me.Lbl_Engine_Cap_OilTemp.Text = "Oil Temperature"
        Me.Lbl_Engine_Cap_OilTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Engine_Cap_EngSpd
        '
        Me.Lbl_Engine_Cap_EngSpd.BackColor = System.Drawing.Color.LightSalmon
        Me.Lbl_Engine_Cap_EngSpd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Engine_Cap_EngSpd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Engine_Cap_EngSpd.Location = New System.Drawing.Point(15, 95)
    End Sub

End Class
End Namespace
