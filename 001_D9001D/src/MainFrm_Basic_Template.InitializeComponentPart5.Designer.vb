Namespace D9001D
Partial Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.Lbl_Mains_Val_Pf_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_Pf_L3.Name = "Lbl_Mains_Val_Pf_L3"
        Me.Lbl_Mains_Val_Pf_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_Pf_L3.TabIndex = 7
        Me.Lbl_Mains_Val_Pf_L3.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_FrqNCur
        '
        Me.TblLytPnl_Main_FrqNCur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_FrqNCur.ColumnCount = 2
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 403.0!))
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_Hz_NA, 0, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_A_NCur, 1, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_Hz_NA, 0, 1)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_A_NCur, 1, 1)
        Me.TblLytPnl_Main_FrqNCur.Location = New System.Drawing.Point(15, 350)
        Me.TblLytPnl_Main_FrqNCur.Name = "TblLytPnl_Main_FrqNCur"
        Me.TblLytPnl_Main_FrqNCur.RowCount = 2
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Main_FrqNCur.TabIndex = 0
        '
        'Lbl_Mains_Nm_Hz_NA
        '
        Me.Lbl_Mains_Nm_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_Hz_NA.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_Hz_NA.Name = "Lbl_Mains_Nm_Hz_NA"
        Me.Lbl_Mains_Nm_Hz_NA.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_Mains_Nm_Hz_NA.TabIndex = 2
        Me.Lbl_Mains_Nm_Hz_NA.Text = "Frequency"
        Me.Lbl_Mains_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_NCur
        '
        Me.Lbl_Mains_Nm_A_NCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_A_NCur.Location = New System.Drawing.Point(163, 1)
        Me.Lbl_Mains_Nm_A_NCur.Name = "Lbl_Mains_Nm_A_NCur"
        Me.Lbl_Mains_Nm_A_NCur.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_Mains_Nm_A_NCur.TabIndex = 3
        Me.Lbl_Mains_Nm_A_NCur.Text = "Neutral Curr."
        Me.Lbl_Mains_Nm_A_NCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Hz_NA
        '
        Me.Lbl_Mains_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_Hz_NA.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_Hz_NA.Name = "Lbl_Mains_Val_Hz_NA"
        Me.Lbl_Mains_Val_Hz_NA.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Mains_Val_Hz_NA.TabIndex = 9
        Me.Lbl_Mains_Val_Hz_NA.Text = "0.0 Hz"
        Me.Lbl_Mains_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_NCur
        '
        Me.Lbl_Mains_Val_A_NCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_A_NCur.Location = New System.Drawing.Point(163, 25)
        Me.Lbl_Mains_Val_A_NCur.Name = "Lbl_Mains_Val_A_NCur"
        Me.Lbl_Mains_Val_A_NCur.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Mains_Val_A_NCur.TabIndex = 10
        Me.Lbl_Mains_Val_A_NCur.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_NCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Pf
        '
        Me.Lbl_Mains_Cap_Pf.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Mains_Cap_Pf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Pf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_Pf.Location = New System.Drawing.Point(350, 320)
        Me.Lbl_Mains_Cap_Pf.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Pf.Name = "Lbl_Mains_Cap_Pf"
        Me.Lbl_Mains_Cap_Pf.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_Pf.TabIndex = 2
        Me.Lbl_Mains_Cap_Pf.Text = "Power Factor"
        Me.Lbl_Mains_Cap_Pf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_FrqNCur
        '
        Me.Lbl_Mains_Cap_FrqNCur.BackColor = System.Drawing.Color.LightSlateGray
        Me.Lbl_Mains_Cap_FrqNCur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_FrqNCur.Location = New System.Drawing.Point(15, 320)
        Me.Lbl_Mains_Cap_FrqNCur.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_FrqNCur.Name = "Lbl_Mains_Cap_FrqNCur"
        Me.Lbl_Mains_Cap_FrqNCur.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Mains_Cap_FrqNCur.TabIndex = 2
        Me.Lbl_Mains_Cap_FrqNCur.Text = "Frequency / Neutral Current"
        Me.Lbl_Mains_Cap_FrqNCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Cur
        '
        Me.Lbl_Mains_Cap_Cur.BackColor = System.Drawing.Color.DarkKhaki
        Me.Lbl_Mains_Cap_Cur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Cur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_Cur.Location = New System.Drawing.Point(15, 220)
        Me.Lbl_Mains_Cap_Cur.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Cur.Name = "Lbl_Mains_Cap_Cur"
        Me.Lbl_Mains_Cap_Cur.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Mains_Cap_Cur.TabIndex = 2
        Me.Lbl_Mains_Cap_Cur.Text = "Currents"
        Me.Lbl_Mains_Cap_Cur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_S
        '
        Me.Lbl_Mains_Cap_S.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_S.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_S.Location = New System.Drawing.Point(350, 220)
        Me.Lbl_Mains_Cap_S.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_S.Name = "Lbl_Mains_Cap_S"
        Me.Lbl_Mains_Cap_S.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_S.TabIndex = 2
        Me.Lbl_Mains_Cap_S.Text = "Apparent  Power (S)"
        Me.Lbl_Mains_Cap_S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Q
        '
        Me.Lbl_Mains_Cap_Q.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_Q.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_Q.Location = New System.Drawing.Point(350, 120)
        Me.Lbl_Mains_Cap_Q.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Q.Name = "Lbl_Mains_Cap_Q"
        Me.Lbl_Mains_Cap_Q.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_Q.TabIndex = 2
        Me.Lbl_Mains_Cap_Q.Text = "Reactive Power (Q)"
        Me.Lbl_Mains_Cap_Q.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_P
        '
        Me.Lbl_Mains_Cap_P.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_P.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_P.Location = New System.Drawing.Point(350, 20)
        Me.Lbl_Mains_Cap_P.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_P.Name = "Lbl_Mains_Cap_P"
        Me.Lbl_Mains_Cap_P.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_P.TabIndex = 2
        Me.Lbl_Mains_Cap_P.Text = "Active Power (P)"
        Me.Lbl_Mains_Cap_P.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtN
        '
        Me.Lbl_Mains_Cap_PhtN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_PhtN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_PhtN.Location = New System.Drawing.Point(15, 20)
        Me.Lbl_Mains_Cap_PhtN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtN.Name = "Lbl_Mains_Cap_PhtN"
        Me.Lbl_Mains_Cap_PhtN.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Mains_Cap_PhtN.TabIndex = 2
        Me.Lbl_Mains_Cap_PhtN.Text = "Phase To Neutral Voltages"
        Me.Lbl_Mains_Cap_PhtN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TbPg_GenScd
        '
        Me.TbPg_GenScd.AutoScroll = True
        Me.TbPg_GenScd.Controls.Add(Me.TblLytPnl_Gen_PhtN)
        Me.TbPg_GenScd.Controls.Add(Me.TblLytPnl_Gen_P)
        Me.TbPg_GenScd.Controls.Add(Me.TblLytPnl_Gen_PhtPh)
        Me.TbPg_GenScd.Controls.Add(Me.TblLytPnl_Gen_Q)
        Me.TbPg_GenScd.Controls.Add(Me.TblLytPnl_Gen_Cur)
        Me.TbPg_GenScd.Controls.Add(Me.TblLytPnl_Gen_S)
        Me.TbPg_GenScd.Controls.Add(Me.TblLytPnl_Gen_FrqNCur)
        Me.TbPg_GenScd.Controls.Add(Me.TblLytPnl_Gen_Pf)
        Me.TbPg_GenScd.Controls.Add(Me.Lbl_Gen_Cap_P)
        Me.TbPg_GenScd.Controls.Add(Me.Lbl_Gen_Cap_PhtN)
        Me.TbPg_GenScd.Controls.Add(Me.Lbl_Gen_Cap_PhtPh)
        Me.TbPg_GenScd.Controls.Add(Me.Lbl_Gen_Cap_Q)
        Me.TbPg_GenScd.Controls.Add(Me.Lbl_Gen_Cap_Cur)
        Me.TbPg_GenScd.Controls.Add(Me.Lbl_Gen_Cap_S)
        Me.TbPg_GenScd.Controls.Add(Me.Lbl_Gen_Cap_FrqNCur)
        Me.TbPg_GenScd.Controls.Add(Me.Lbl_Gen_Cap_Pf)
        Me.TbPg_GenScd.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_GenScd.Name = "TbPg_GenScd"
        Me.TbPg_GenScd.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_GenScd.Size = New System.Drawing.Size(908, 635)
        Me.TbPg_GenScd.TabIndex = 1
        Me.TbPg_GenScd.Tag = "1"
        Me.TbPg_GenScd.Text = "Generators"
        Me.TbPg_GenScd.UseVisualStyleBackColor = True
        '
        'TblLytPnl_Gen_PhtN
        '
        Me.TblLytPnl_Gen_PhtN.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_PhtN.ColumnCount = 3
        Me.TblLytPnl_Gen_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Gen_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Gen_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Val_V_L3N, 2, 1)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Val_V_L2N, 1, 1)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Val_V_L1N, 0, 1)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Nm_V_L3N, 2, 0)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Nm_V_L2N, 1, 0)
        Me.TblLytPnl_Gen_PhtN.Controls.Add(Me.Lbl_Gen_Nm_V_L1N, 0, 0)
        Me.TblLytPnl_Gen_PhtN.Location = New System.Drawing.Point(15, 50)
        Me.TblLytPnl_Gen_PhtN.Name = "TblLytPnl_Gen_PhtN"
        Me.TblLytPnl_Gen_PhtN.RowCount = 2
        Me.TblLytPnl_Gen_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_PhtN.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Gen_PhtN.TabIndex = 0
        '
        'Lbl_Gen_Val_V_L3N
        '
        Me.Lbl_Gen_Val_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_V_L3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L3N.Location = New System.Drawing.Point(214, 25)
        Me.Lbl_Gen_Val_V_L3N.Name = "Lbl_Gen_Val_V_L3N"
        Me.Lbl_Gen_Val_V_L3N.Size = New System.Drawing.Size(101, 24)
        Me.Lbl_Gen_Val_V_L3N.TabIndex = 7
        Me.Lbl_Gen_Val_V_L3N.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_V_L2N
        '
        Me.Lbl_Gen_Val_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_V_L2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L2N.Location = New System.Drawing.Point(109, 25)
        Me.Lbl_Gen_Val_V_L2N.Name = "Lbl_Gen_Val_V_L2N"
        Me.Lbl_Gen_Val_V_L2N.Size = New System.Drawing.Size(98, 24)
        Me.Lbl_Gen_Val_V_L2N.TabIndex = 6
        Me.Lbl_Gen_Val_V_L2N.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_V_L1N
        '
        Me.Lbl_Gen_Val_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_V_L1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L1N.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_V_L1N.Name = "Lbl_Gen_Val_V_L1N"
        Me.Lbl_Gen_Val_V_L1N.Size = New System.Drawing.Size(98, 24)
        Me.Lbl_Gen_Val_V_L1N.TabIndex = 5
        Me.Lbl_Gen_Val_V_L1N.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L3N
        '
        Me.Lbl_Gen_Nm_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_L3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L3N.Location = New System.Drawing.Point(214, 1)
        Me.Lbl_Gen_Nm_V_L3N.Name = "Lbl_Gen_Nm_V_L3N"
        Me.Lbl_Gen_Nm_V_L3N.Size = New System.Drawing.Size(101, 23)
        Me.Lbl_Gen_Nm_V_L3N.TabIndex = 4
        Me.Lbl_Gen_Nm_V_L3N.Text = "L3-N"
        Me.Lbl_Gen_Nm_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L2N
        '
        Me.Lbl_Gen_Nm_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_L2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L2N.Location = New System.Drawing.Point(109, 1)
        Me.Lbl_Gen_Nm_V_L2N.Name = "Lbl_Gen_Nm_V_L2N"
        Me.Lbl_Gen_Nm_V_L2N.Size = New System.Drawing.Size(98, 23)
        Me.Lbl_Gen_Nm_V_L2N.TabIndex = 3
        Me.Lbl_Gen_Nm_V_L2N.Text = "L2-N"
        Me.Lbl_Gen_Nm_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L1N
        '
        Me.Lbl_Gen_Nm_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_L1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L1N.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_V_L1N.Name = "Lbl_Gen_Nm_V_L1N"
        Me.Lbl_Gen_Nm_V_L1N.Size = New System.Drawing.Size(98, 23)
        Me.Lbl_Gen_Nm_V_L1N.TabIndex = 2
        Me.Lbl_Gen_Nm_V_L1N.Text = "L1-N"
        Me.Lbl_Gen_Nm_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Gen_P
        '
        Me.TblLytPnl_Gen_P.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_P.ColumnCount = 4
        Me.TblLytPnl_Gen_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Gen_P.Controls.Add(Me.Lbl_Gen_Val_kW_Tot, 3, 1)
        Me.TblLytPnl_Gen_P.Controls.Add(Me.Lbl_Gen_Val_kW_L3, 2, 1)
        Me.TblLytPnl_Gen_P.Controls.Add(Me.Lbl_Gen_Val_kW_L2, 1, 1)
        Me.TblLytPnl_Gen_P.Controls.Add(Me.Lbl_Gen_Val_kW_L1, 0, 1)
        Me.TblLytPnl_Gen_P.Controls.Add(Me.Lbl_Gen_Nm_kW_L3, 2, 0)
        Me.TblLytPnl_Gen_P.Controls.Add(Me.Lbl_Gen_Nm_kW_L2, 1, 0)
        Me.TblLytPnl_Gen_P.Controls.Add(Me.Lbl_Gen_Nm_kW_Tot, 3, 0)
        Me.TblLytPnl_Gen_P.Controls.Add(Me.Lbl_Gen_Nm_kW_L1, 0, 0)
        Me.TblLytPnl_Gen_P.Location = New System.Drawing.Point(350, 50)
        Me.TblLytPnl_Gen_P.Name = "TblLytPnl_Gen_P"
        Me.TblLytPnl_Gen_P.RowCount = 2
        Me.TblLytPnl_Gen_P.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_P.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_P.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Gen_P.TabIndex = 0
        '
        'Lbl_Gen_Val_kW_Tot
        '
        Me.Lbl_Gen_Val_kW_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kW_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Gen_Val_kW_Tot.Name = "Lbl_Gen_Val_kW_Tot"
        Me.Lbl_Gen_Val_kW_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kW_Tot.TabIndex = 13
        Me.Lbl_Gen_Val_kW_Tot.Text = "0.0 kW"
        Me.Lbl_Gen_Val_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_kW_L3
        '
        Me.Lbl_Gen_Val_kW_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_kW_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kW_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Gen_Val_kW_L3.Name = "Lbl_Gen_Val_kW_L3"
        Me.Lbl_Gen_Val_kW_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kW_L3.TabIndex = 7
        Me.Lbl_Gen_Val_kW_L3.Text = "0.0 kW"
        Me.Lbl_Gen_Val_kW_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_kW_L2
        '
        Me.Lbl_Gen_Val_kW_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_kW_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kW_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Gen_Val_kW_L2.Name = "Lbl_Gen_Val_kW_L2"
        Me.Lbl_Gen_Val_kW_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kW_L2.TabIndex = 6
        Me.Lbl_Gen_Val_kW_L2.Text = "0.0 kW"
        Me.Lbl_Gen_Val_kW_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_kW_L1
        '
        Me.Lbl_Gen_Val_kW_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_kW_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kW_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_kW_L1.Name = "Lbl_Gen_Val_kW_L1"
        Me.Lbl_Gen_Val_kW_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kW_L1.TabIndex = 5
        Me.Lbl_Gen_Val_kW_L1.Text = "0.0 kW"
        Me.Lbl_Gen_Val_kW_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kW_L3
        '
        Me.Lbl_Gen_Nm_kW_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_kW_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kW_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Gen_Nm_kW_L3.Name = "Lbl_Gen_Nm_kW_L3"
        Me.Lbl_Gen_Nm_kW_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kW_L3.TabIndex = 4
        Me.Lbl_Gen_Nm_kW_L3.Text = "L3"
        Me.Lbl_Gen_Nm_kW_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kW_L2
        '
        Me.Lbl_Gen_Nm_kW_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_kW_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kW_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Gen_Nm_kW_L2.Name = "Lbl_Gen_Nm_kW_L2"
        Me.Lbl_Gen_Nm_kW_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kW_L2.TabIndex = 3
        Me.Lbl_Gen_Nm_kW_L2.Text = "L2"
        Me.Lbl_Gen_Nm_kW_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kW_Tot
        '
        Me.Lbl_Gen_Nm_kW_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kW_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Gen_Nm_kW_Tot.Name = "Lbl_Gen_Nm_kW_Tot"
        Me.Lbl_Gen_Nm_kW_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kW_Tot.TabIndex = 8
        Me.Lbl_Gen_Nm_kW_Tot.Text = "Total"
        Me.Lbl_Gen_Nm_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kW_L1
        '
        Me.Lbl_Gen_Nm_kW_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_kW_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kW_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_kW_L1.Name = "Lbl_Gen_Nm_kW_L1"
        Me.Lbl_Gen_Nm_kW_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kW_L1.TabIndex = 2
        Me.Lbl_Gen_Nm_kW_L1.Text = "L1"
        Me.Lbl_Gen_Nm_kW_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Gen_PhtPh
        '
        Me.TblLytPnl_Gen_PhtPh.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_PhtPh.ColumnCount = 3
        Me.TblLytPnl_Gen_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Val_V_L31, 2, 1)
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Val_V_L21, 1, 1)
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Val_V_L12, 0, 1)
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Nm_V_L31, 2, 0)
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Nm_V_L23, 1, 0)
        Me.TblLytPnl_Gen_PhtPh.Controls.Add(Me.Lbl_Gen_Nm_V_L12, 0, 0)
        Me.TblLytPnl_Gen_PhtPh.Location = New System.Drawing.Point(15, 150)
        Me.TblLytPnl_Gen_PhtPh.Name = "TblLytPnl_Gen_PhtPh"
        Me.TblLytPnl_Gen_PhtPh.RowCount = 2
        Me.TblLytPnl_Gen_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_PhtPh.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Gen_PhtPh.TabIndex = 0
        '
        'Lbl_Gen_Val_V_L31
        '
        Me.Lbl_Gen_Val_V_L31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L31.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Gen_Val_V_L31.Name = "Lbl_Gen_Val_V_L31"
        Me.Lbl_Gen_Val_V_L31.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_V_L31.TabIndex = 7
        Me.Lbl_Gen_Val_V_L31.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_V_L21
        '
        Me.Lbl_Gen_Val_V_L21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_V_L21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L21.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Gen_Val_V_L21.Name = "Lbl_Gen_Val_V_L21"
        Me.Lbl_Gen_Val_V_L21.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_V_L21.TabIndex = 6
        Me.Lbl_Gen_Val_V_L21.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_V_L12
        '
        Me.Lbl_Gen_Val_V_L12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_V_L12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_V_L12.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_V_L12.Name = "Lbl_Gen_Val_V_L12"
        Me.Lbl_Gen_Val_V_L12.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_V_L12.TabIndex = 5
        Me.Lbl_Gen_Val_V_L12.Text = "0.0 V"
        Me.Lbl_Gen_Val_V_L12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L31
        '
        Me.Lbl_Gen_Nm_V_L31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L31.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Gen_Nm_V_L31.Name = "Lbl_Gen_Nm_V_L31"
        Me.Lbl_Gen_Nm_V_L31.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_V_L31.TabIndex = 4
        Me.Lbl_Gen_Nm_V_L31.Text = "L3-1"
        Me.Lbl_Gen_Nm_V_L31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L23
        '
        Me.Lbl_Gen_Nm_V_L23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_L23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L23.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Gen_Nm_V_L23.Name = "Lbl_Gen_Nm_V_L23"
        Me.Lbl_Gen_Nm_V_L23.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_V_L23.TabIndex = 3
        Me.Lbl_Gen_Nm_V_L23.Text = "L2-3"
        Me.Lbl_Gen_Nm_V_L23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_V_L12
        '
        Me.Lbl_Gen_Nm_V_L12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_V_L12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_V_L12.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_V_L12.Name = "Lbl_Gen_Nm_V_L12"
        Me.Lbl_Gen_Nm_V_L12.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_V_L12.TabIndex = 2
        Me.Lbl_Gen_Nm_V_L12.Text = "L1-2"
        Me.Lbl_Gen_Nm_V_L12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Gen_Q
        '
        Me.TblLytPnl_Gen_Q.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_Q.ColumnCount = 4
        Me.TblLytPnl_Gen_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Gen_Q.Controls.Add(Me.Lbl_Gen_Val_kVAr_Tot, 3, 1)
        Me.TblLytPnl_Gen_Q.Controls.Add(Me.Lbl_Gen_Nm_kVAr_Tot, 3, 0)
        Me.TblLytPnl_Gen_Q.Controls.Add(Me.Lbl_Gen_Val_kVAr_L3, 2, 1)
        Me.TblLytPnl_Gen_Q.Controls.Add(Me.Lbl_Gen_Val_kVAr_L2, 1, 1)
        Me.TblLytPnl_Gen_Q.Controls.Add(Me.Lbl_Gen_Val_kVAr_L1, 0, 1)
        Me.TblLytPnl_Gen_Q.Controls.Add(Me.Lbl_Gen_Nm_kVAr_L3, 2, 0)
        Me.TblLytPnl_Gen_Q.Controls.Add(Me.Lbl_Gen_Nm_kVAr_L2, 1, 0)
        Me.TblLytPnl_Gen_Q.Controls.Add(Me.Lbl_Gen_Nm_kVAr_L1, 0, 0)
        Me.TblLytPnl_Gen_Q.Location = New System.Drawing.Point(350, 150)
        Me.TblLytPnl_Gen_Q.Name = "TblLytPnl_Gen_Q"
        Me.TblLytPnl_Gen_Q.RowCount = 2
        Me.TblLytPnl_Gen_Q.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_Q.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_Q.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Gen_Q.TabIndex = 0
        '
        'Lbl_Gen_Val_kVAr_Tot
        '
        Me.Lbl_Gen_Val_kVAr_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kVAr_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Gen_Val_kVAr_Tot.Name = "Lbl_Gen_Val_kVAr_Tot"
        Me.Lbl_Gen_Val_kVAr_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kVAr_Tot.TabIndex = 11
        Me.Lbl_Gen_Val_kVAr_Tot.Text = "0.0 kVAr"
        Me.Lbl_Gen_Val_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kVAr_Tot
        '
        Me.Lbl_Gen_Nm_kVAr_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kVAr_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Gen_Nm_kVAr_Tot.Name = "Lbl_Gen_Nm_kVAr_Tot"
        Me.Lbl_Gen_Nm_kVAr_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kVAr_Tot.TabIndex = 12
        Me.Lbl_Gen_Nm_kVAr_Tot.Text = "Total"
        Me.Lbl_Gen_Nm_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_kVAr_L3
        '
        Me.Lbl_Gen_Val_kVAr_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_kVAr_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kVAr_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Gen_Val_kVAr_L3.Name = "Lbl_Gen_Val_kVAr_L3"
        Me.Lbl_Gen_Val_kVAr_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kVAr_L3.TabIndex = 7
        Me.Lbl_Gen_Val_kVAr_L3.Text = "0.0 kVAr"
        Me.Lbl_Gen_Val_kVAr_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_kVAr_L2
        '
        Me.Lbl_Gen_Val_kVAr_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_kVAr_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kVAr_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Gen_Val_kVAr_L2.Name = "Lbl_Gen_Val_kVAr_L2"
        Me.Lbl_Gen_Val_kVAr_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kVAr_L2.TabIndex = 6
        Me.Lbl_Gen_Val_kVAr_L2.Text = "0.0 kVAr"
        Me.Lbl_Gen_Val_kVAr_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_kVAr_L1
        '
        Me.Lbl_Gen_Val_kVAr_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_kVAr_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kVAr_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_kVAr_L1.Name = "Lbl_Gen_Val_kVAr_L1"
        Me.Lbl_Gen_Val_kVAr_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kVAr_L1.TabIndex = 5
        Me.Lbl_Gen_Val_kVAr_L1.Text = "0.0 kVAr"
        Me.Lbl_Gen_Val_kVAr_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kVAr_L3
        '
        Me.Lbl_Gen_Nm_kVAr_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_kVAr_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kVAr_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Gen_Nm_kVAr_L3.Name = "Lbl_Gen_Nm_kVAr_L3"
        Me.Lbl_Gen_Nm_kVAr_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kVAr_L3.TabIndex = 4
        Me.Lbl_Gen_Nm_kVAr_L3.Text = "L3"
        Me.Lbl_Gen_Nm_kVAr_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kVAr_L2
        '
        Me.Lbl_Gen_Nm_kVAr_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_kVAr_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kVAr_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Gen_Nm_kVAr_L2.Name = "Lbl_Gen_Nm_kVAr_L2"
        Me.Lbl_Gen_Nm_kVAr_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kVAr_L2.TabIndex = 3
        Me.Lbl_Gen_Nm_kVAr_L2.Text = "L2"
        Me.Lbl_Gen_Nm_kVAr_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kVAr_L1
        '
        Me.Lbl_Gen_Nm_kVAr_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_kVAr_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kVAr_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_kVAr_L1.Name = "Lbl_Gen_Nm_kVAr_L1"
        Me.Lbl_Gen_Nm_kVAr_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kVAr_L1.TabIndex = 2
        Me.Lbl_Gen_Nm_kVAr_L1.Text = "L1"
        Me.Lbl_Gen_Nm_kVAr_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Gen_Cur
        '
        Me.TblLytPnl_Gen_Cur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_Cur.ColumnCount = 3
        Me.TblLytPnl_Gen_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Gen_Cur.Controls.Add(Me.Lbl_Gen_Val_A_L3, 2, 1)
        Me.TblLytPnl_Gen_Cur.Controls.Add(Me.Lbl_Gen_Val_A_L2, 1, 1)
        Me.TblLytPnl_Gen_Cur.Controls.Add(Me.Lbl_Gen_Val_A_L1, 0, 1)
        Me.TblLytPnl_Gen_Cur.Controls.Add(Me.Lbl_Gen_Nm_A_L3, 2, 0)
        Me.TblLytPnl_Gen_Cur.Controls.Add(Me.Lbl_Gen_Nm_A_L2, 1, 0)
        Me.TblLytPnl_Gen_Cur.Controls.Add(Me.Lbl_Gen_Nm_A_L1, 0, 0)
        Me.TblLytPnl_Gen_Cur.Location = New System.Drawing.Point(15, 250)
        Me.TblLytPnl_Gen_Cur.Name = "TblLytPnl_Gen_Cur"
        Me.TblLytPnl_Gen_Cur.RowCount = 2
        Me.TblLytPnl_Gen_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_Cur.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Gen_Cur.TabIndex = 0
        '
        'Lbl_Gen_Val_A_L3
        '
        Me.Lbl_Gen_Val_A_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_A_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Gen_Val_A_L3.Name = "Lbl_Gen_Val_A_L3"
        Me.Lbl_Gen_Val_A_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_A_L3.TabIndex = 7
        Me.Lbl_Gen_Val_A_L3.Text = "0.0 A"
        Me.Lbl_Gen_Val_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_A_L2
        '
        Me.Lbl_Gen_Val_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_A_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_A_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Gen_Val_A_L2.Name = "Lbl_Gen_Val_A_L2"
        Me.Lbl_Gen_Val_A_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_A_L2.TabIndex = 6
        Me.Lbl_Gen_Val_A_L2.Text = "0.0 A"
        Me.Lbl_Gen_Val_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Val_A_L1
        '
        Me.Lbl_Gen_Val_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Val_A_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_A_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Gen_Val_A_L1.Name = "Lbl_Gen_Val_A_L1"
        Me.Lbl_Gen_Val_A_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_A_L1.TabIndex = 5
        Me.Lbl_Gen_Val_A_L1.Text = "0.0 A"
        Me.Lbl_Gen_Val_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_A_L3
        '
        Me.Lbl_Gen_Nm_A_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_A_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Gen_Nm_A_L3.Name = "Lbl_Gen_Nm_A_L3"
        Me.Lbl_Gen_Nm_A_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_A_L3.TabIndex = 4
        Me.Lbl_Gen_Nm_A_L3.Text = "L3"
        Me.Lbl_Gen_Nm_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_A_L2
        '
        Me.Lbl_Gen_Nm_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_A_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_A_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Gen_Nm_A_L2.Name = "Lbl_Gen_Nm_A_L2"
        Me.Lbl_Gen_Nm_A_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_A_L2.TabIndex = 3
        Me.Lbl_Gen_Nm_A_L2.Text = "L2"
        Me.Lbl_Gen_Nm_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_A_L1
        '
        Me.Lbl_Gen_Nm_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gen_Nm_A_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_A_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Gen_Nm_A_L1.Name = "Lbl_Gen_Nm_A_L1"
        Me.Lbl_Gen_Nm_A_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_A_L1.TabIndex = 2
        Me.Lbl_Gen_Nm_A_L1.Text = "L1"
        Me.Lbl_Gen_Nm_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Gen_S
        '
        Me.TblLytPnl_Gen_S.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Gen_S.ColumnCount = 4
        Me.TblLytPnl_Gen_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Gen_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Gen_S.Controls.Add(Me.Lbl_Gen_Val_kVA_Tot, 3, 1)
        Me.TblLytPnl_Gen_S.Controls.Add(Me.Lbl_Gen_Nm_kVA_Tot, 3, 0)
        Me.TblLytPnl_Gen_S.Controls.Add(Me.Lbl_Gen_Val_kVA_L3, 2, 1)
        Me.TblLytPnl_Gen_S.Controls.Add(Me.Lbl_Gen_Val_kVA_L2, 1, 1)
        Me.TblLytPnl_Gen_S.Controls.Add(Me.Lbl_Gen_Val_kVA_L1, 0, 1)
        Me.TblLytPnl_Gen_S.Controls.Add(Me.Lbl_Gen_Nm_kVA_L3, 2, 0)
        Me.TblLytPnl_Gen_S.Controls.Add(Me.Lbl_Gen_Nm_kVA_L2, 1, 0)
        Me.TblLytPnl_Gen_S.Controls.Add(Me.Lbl_Gen_Nm_kVA_L1, 0, 0)
        Me.TblLytPnl_Gen_S.Location = New System.Drawing.Point(350, 250)
        Me.TblLytPnl_Gen_S.Name = "TblLytPnl_Gen_S"
        Me.TblLytPnl_Gen_S.RowCount = 2
        Me.TblLytPnl_Gen_S.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_S.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Gen_S.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Gen_S.TabIndex = 0
        '
        'Lbl_Gen_Val_kVA_Tot
        '
        Me.Lbl_Gen_Val_kVA_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Val_kVA_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Gen_Val_kVA_Tot.Name = "Lbl_Gen_Val_kVA_Tot"
        Me.Lbl_Gen_Val_kVA_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Gen_Val_kVA_Tot.TabIndex = 9
        Me.Lbl_Gen_Val_kVA_Tot.Text = "0.0 kVA"
        Me.Lbl_Gen_Val_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Gen_Nm_kVA_Tot
        '
        Me.Lbl_Gen_Nm_kVA_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Gen_Nm_kVA_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Gen_Nm_kVA_Tot.Name = "Lbl_Gen_Nm_kVA_Tot"
        Me.Lbl_Gen_Nm_kVA_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Gen_Nm_kVA_Tot.TabIndex = 10
        Me.Lbl_Gen_Nm_kVA_Tot.Text = "Total"
    End Sub
End Class
End Namespace
