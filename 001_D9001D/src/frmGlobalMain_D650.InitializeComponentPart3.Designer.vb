Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Lbl_Mains_Val_V_U31.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_U23
        '
        Me.Lbl_Mains_Val_V_U23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U23.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_V_U23.Name = "Lbl_Mains_Val_V_U23"
        Me.Lbl_Mains_Val_V_U23.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_U23.TabIndex = 6
        Me.Lbl_Mains_Val_V_U23.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_U12
        '
        Me.Lbl_Mains_Val_V_U12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U12.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_V_U12.Name = "Lbl_Mains_Val_V_U12"
        Me.Lbl_Mains_Val_V_U12.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_U12.TabIndex = 5
        Me.Lbl_Mains_Val_V_U12.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U31
        '
        Me.Lbl_Mains_Nm_V_U31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U31.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_V_U31.Name = "Lbl_Mains_Nm_V_U31"
        Me.Lbl_Mains_Nm_V_U31.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_U31.TabIndex = 4
        Me.Lbl_Mains_Nm_V_U31.Text = "U3-1"
        Me.Lbl_Mains_Nm_V_U31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U23
        '
        Me.Lbl_Mains_Nm_V_U23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U23.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_V_U23.Name = "Lbl_Mains_Nm_V_U23"
        Me.Lbl_Mains_Nm_V_U23.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_U23.TabIndex = 3
        Me.Lbl_Mains_Nm_V_U23.Text = "U2-3"
        Me.Lbl_Mains_Nm_V_U23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U12
        '
        Me.Lbl_Mains_Nm_V_U12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U12.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_V_U12.Name = "Lbl_Mains_Nm_V_U12"
        Me.Lbl_Mains_Nm_V_U12.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_U12.TabIndex = 2
        Me.Lbl_Mains_Nm_V_U12.Text = "U1-2"
        Me.Lbl_Mains_Nm_V_U12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtPh
        '
        Me.Lbl_Mains_Cap_PhtPh.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_PhtPh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_PhtPh.Location = New System.Drawing.Point(476, 22)
        Me.Lbl_Mains_Cap_PhtPh.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtPh.Name = "Lbl_Mains_Cap_PhtPh"
        Me.Lbl_Mains_Cap_PhtPh.Size = New System.Drawing.Size(MaxEventNum, 25)
        Me.Lbl_Mains_Cap_PhtPh.TabIndex = 16
        Me.Lbl_Mains_Cap_PhtPh.Text = "Phase To Phase Voltages"
        Me.Lbl_Mains_Cap_PhtPh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_FrqNCur
        '
        Me.TblLytPnl_Main_FrqNCur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_FrqNCur.ColumnCount = 1
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_Hz_NA, 0, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_Hz_NA, 0, 1)
        Me.TblLytPnl_Main_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_FrqNCur.Location = New System.Drawing.Point(19, 166)
        Me.TblLytPnl_Main_FrqNCur.Name = "TblLytPnl_Main_FrqNCur"
        Me.TblLytPnl_Main_FrqNCur.RowCount = 2
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.Size = New System.Drawing.Size(MaxEventNum, 50)
        Me.TblLytPnl_Main_FrqNCur.TabIndex = 5
        '
        'Lbl_Mains_Nm_Hz_NA
        '
        Me.Lbl_Mains_Nm_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Hz_NA.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_Hz_NA.Name = "Lbl_Mains_Nm_Hz_NA"
        Me.Lbl_Mains_Nm_Hz_NA.Size = New System.Drawing.Size(392, 23)
        Me.Lbl_Mains_Nm_Hz_NA.TabIndex = 2
        Me.Lbl_Mains_Nm_Hz_NA.Text = "Frequency"
        Me.Lbl_Mains_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Hz_NA
        '
        Me.Lbl_Mains_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Hz_NA.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_Hz_NA.Name = "Lbl_Mains_Val_Hz_NA"
        Me.Lbl_Mains_Val_Hz_NA.Size = New System.Drawing.Size(392, 24)
        Me.Lbl_Mains_Val_Hz_NA.TabIndex = 9
        Me.Lbl_Mains_Val_Hz_NA.Text = "0.0 Hz"
        Me.Lbl_Mains_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_FrqAvVolt
        '
        Me.Lbl_Mains_Cap_FrqAvVolt.BackColor = System.Drawing.Color.LightSlateGray
        Me.Lbl_Mains_Cap_FrqAvVolt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_FrqAvVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_FrqAvVolt.Location = New System.Drawing.Point(19, 136)
        Me.Lbl_Mains_Cap_FrqAvVolt.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_FrqAvVolt.Name = "Lbl_Mains_Cap_FrqAvVolt"
        Me.Lbl_Mains_Cap_FrqAvVolt.Size = New System.Drawing.Size(MaxEventNum, 25)
        Me.Lbl_Mains_Cap_FrqAvVolt.TabIndex = 18
        Me.Lbl_Mains_Cap_FrqAvVolt.Text = "Frequency"
        Me.Lbl_Mains_Cap_FrqAvVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtN
        '
        Me.Lbl_Mains_Cap_PhtN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_PhtN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_PhtN.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Mains_Cap_PhtN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtN.Name = "Lbl_Mains_Cap_PhtN"
        Me.Lbl_Mains_Cap_PhtN.Size = New System.Drawing.Size(MaxEventNum, 25)
        Me.Lbl_Mains_Cap_PhtN.TabIndex = 13
        Me.Lbl_Mains_Cap_PhtN.Text = "Phase To Neutral Voltages"
        Me.Lbl_Mains_Cap_PhtN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Time
        '
        Me.TabPg_Time.Controls.Add(Me.GrpBx_Cnfg_Mdl_TimeAdj)
        Me.TabPg_Time.Controls.Add(Me.TblLytPnl_Time)
        Me.TabPg_Time.Controls.Add(Me.Lbl_Time)
        Me.TabPg_Time.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Time.Name = "TabPg_Time"
        Me.TabPg_Time.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Time.TabIndex = 9
        Me.TabPg_Time.Text = "Time"
        Me.TabPg_Time.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Mdl_TimeAdj
        '
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Controls.Add(Me.TblLytPnl_Cnfg_Gnrl_Time_1)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Controls.Add(Me.Btn_Cnfg_Mdl_TimeAdj)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Location = New System.Drawing.Point(19, 118)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Name = "GrpBx_Cnfg_Mdl_TimeAdj"
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Size = New System.Drawing.Size(MaxEventNum, 130)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.TabIndex = 39
        Me.GrpBx_Cnfg_Mdl_TimeAdj.TabStop = False
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Text = "Device Time Adjust"
        '
        'TblLytPnl_Cnfg_Gnrl_Time_1
        '
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnCount = 3
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.DtTmPckr_Cnfg_MdDate, 1, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.DtTmPckr_Cnfg_MdTime, 2, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.RdBtn_Cnfg_MdUsrTm, 0, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.RdBtn_Cnfg_MdPcTm, 0, 0)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Location = New System.Drawing.Point(RqstEvntScd, 22)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Name = "TblLytPnl_Cnfg_Gnrl_Time_1"
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowCount = 2
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Size = New System.Drawing.Size(300, 60)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.TabIndex = 1
        '
        'DtTmPckr_Cnfg_MdDate
        '
        Me.DtTmPckr_Cnfg_MdDate.CustomFormat = "dd.MM.yyyy"
        Me.DtTmPckr_Cnfg_MdDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtTmPckr_Cnfg_MdDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTmPckr_Cnfg_MdDate.Location = New System.Drawing.Point(123, 33)
        Me.DtTmPckr_Cnfg_MdDate.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdDate.Name = "DtTmPckr_Cnfg_MdDate"
        Me.DtTmPckr_Cnfg_MdDate.ShowUpDown = True
        Me.DtTmPckr_Cnfg_MdDate.Size = New System.Drawing.Size(84, 20)
        Me.DtTmPckr_Cnfg_MdDate.TabIndex = 3
        Me.DtTmPckr_Cnfg_MdDate.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'DtTmPckr_Cnfg_MdTime
        '
        Me.DtTmPckr_Cnfg_MdTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtTmPckr_Cnfg_MdTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DtTmPckr_Cnfg_MdTime.Location = New System.Drawing.Point(213, 33)
        Me.DtTmPckr_Cnfg_MdTime.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdTime.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdTime.Name = "DtTmPckr_Cnfg_MdTime"
        Me.DtTmPckr_Cnfg_MdTime.ShowUpDown = True
        Me.DtTmPckr_Cnfg_MdTime.Size = New System.Drawing.Size(84, 20)
        Me.DtTmPckr_Cnfg_MdTime.TabIndex = 4
        Me.DtTmPckr_Cnfg_MdTime.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'RdBtn_Cnfg_MdUsrTm
        '
        Me.RdBtn_Cnfg_MdUsrTm.AutoSize = True
        Me.RdBtn_Cnfg_MdUsrTm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RdBtn_Cnfg_MdUsrTm.Location = New System.Drawing.Point(3, 33)
        Me.RdBtn_Cnfg_MdUsrTm.Name = "RdBtn_Cnfg_MdUsrTm"
        Me.RdBtn_Cnfg_MdUsrTm.Size = New System.Drawing.Size(114, 24)
        Me.RdBtn_Cnfg_MdUsrTm.TabIndex = 2
        Me.RdBtn_Cnfg_MdUsrTm.Text = "User Time"
        Me.RdBtn_Cnfg_MdUsrTm.UseVisualStyleBackColor = True
        '
        'RdBtn_Cnfg_MdPcTm
        '
        Me.RdBtn_Cnfg_MdPcTm.AutoSize = True
        Me.RdBtn_Cnfg_MdPcTm.Checked = True
        Me.RdBtn_Cnfg_MdPcTm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RdBtn_Cnfg_MdPcTm.Location = New System.Drawing.Point(3, 3)
        Me.RdBtn_Cnfg_MdPcTm.Name = "RdBtn_Cnfg_MdPcTm"
        Me.RdBtn_Cnfg_MdPcTm.Size = New System.Drawing.Size(114, 24)
        Me.RdBtn_Cnfg_MdPcTm.TabIndex = 0
        Me.RdBtn_Cnfg_MdPcTm.TabStop = True
        Me.RdBtn_Cnfg_MdPcTm.Text = "PC Time"
        Me.RdBtn_Cnfg_MdPcTm.UseVisualStyleBackColor = True
        '
        'Btn_Cnfg_Mdl_TimeAdj
        '
        Me.Btn_Cnfg_Mdl_TimeAdj.Location = New System.Drawing.Point(129, 94)
        Me.Btn_Cnfg_Mdl_TimeAdj.Name = "Btn_Cnfg_Mdl_TimeAdj"
        Me.Btn_Cnfg_Mdl_TimeAdj.Size = New System.Drawing.Size(90, 24)
        Me.Btn_Cnfg_Mdl_TimeAdj.TabIndex = 1
        Me.Btn_Cnfg_Mdl_TimeAdj.Text = "Set"
        Me.Btn_Cnfg_Mdl_TimeAdj.UseVisualStyleBackColor = True
        '
        'TblLytPnl_Time
        '
        Me.TblLytPnl_Time.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Time.ColumnCount = 3
        Me.TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Val_Sec, 2, 1)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Val_Min, 1, 1)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Val_Hour, 0, 1)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Nm_Sec, 2, 0)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Nm_Min, 1, 0)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Nm_Hour, 0, 0)
        Me.TblLytPnl_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Time.Location = New System.Drawing.Point(19, 53)
        Me.TblLytPnl_Time.Name = "TblLytPnl_Time"
        Me.TblLytPnl_Time.RowCount = 2
        Me.TblLytPnl_Time.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Time.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Time.Size = New System.Drawing.Size(MaxEventNum, 50)
        Me.TblLytPnl_Time.TabIndex = 38
        '
        'Lbl_Time_Val_Sec
        '
        Me.Lbl_Time_Val_Sec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Val_Sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time_Val_Sec.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Time_Val_Sec.Name = "Lbl_Time_Val_Sec"
        Me.Lbl_Time_Val_Sec.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Time_Val_Sec.TabIndex = 7
        Me.Lbl_Time_Val_Sec.Text = "- -"
        Me.Lbl_Time_Val_Sec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Val_Min
        '
        Me.Lbl_Time_Val_Min.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Val_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time_Val_Min.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Time_Val_Min.Name = "Lbl_Time_Val_Min"
        Me.Lbl_Time_Val_Min.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Time_Val_Min.TabIndex = 6
        Me.Lbl_Time_Val_Min.Text = "- -"
        Me.Lbl_Time_Val_Min.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Val_Hour
        '
        Me.Lbl_Time_Val_Hour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Val_Hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time_Val_Hour.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Time_Val_Hour.Name = "Lbl_Time_Val_Hour"
        Me.Lbl_Time_Val_Hour.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Time_Val_Hour.TabIndex = 5
        Me.Lbl_Time_Val_Hour.Text = "- -"
        Me.Lbl_Time_Val_Hour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Nm_Sec
        '
        Me.Lbl_Time_Nm_Sec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Nm_Sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Time_Nm_Sec.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Time_Nm_Sec.Name = "Lbl_Time_Nm_Sec"
        Me.Lbl_Time_Nm_Sec.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Time_Nm_Sec.TabIndex = 4
        Me.Lbl_Time_Nm_Sec.Text = "Second"
        Me.Lbl_Time_Nm_Sec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Nm_Min
        '
        Me.Lbl_Time_Nm_Min.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Nm_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Time_Nm_Min.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Time_Nm_Min.Name = "Lbl_Time_Nm_Min"
        Me.Lbl_Time_Nm_Min.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Time_Nm_Min.TabIndex = 3
        Me.Lbl_Time_Nm_Min.Text = "Minute"
        Me.Lbl_Time_Nm_Min.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Nm_Hour
        '
        Me.Lbl_Time_Nm_Hour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Nm_Hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Time_Nm_Hour.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Time_Nm_Hour.Name = "Lbl_Time_Nm_Hour"
        Me.Lbl_Time_Nm_Hour.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Time_Nm_Hour.TabIndex = 2
        Me.Lbl_Time_Nm_Hour.Text = "Hour"
        Me.Lbl_Time_Nm_Hour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time
        '
        Me.Lbl_Time.BackColor = System.Drawing.Color.Red
        Me.Lbl_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Time.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Time.Name = "Lbl_Time"
        Me.Lbl_Time.Size = New System.Drawing.Size(MaxEventNum, 25)
        Me.Lbl_Time.TabIndex = 37
        Me.Lbl_Time.Text = "Time"
        Me.Lbl_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Engine
        '
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel28)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Temp_SensorTemp5678)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel27)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Temp_SensorTemp1234)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel26)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_CTSensorCurrent)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_OtherDcParamsVoltage)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel10)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_BatteryGroupParameters)
        Me.TabPg_Engine.Controls.Add(Me.TblLytPnl_Scada_ChargeState)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Mains_ChargeState)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_OtherDcParamsCurrent)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Temp_BattTempAmbientTemp)
        Me.TabPg_Engine.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Engine.Name = "TabPg_Engine"
        Me.TabPg_Engine.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Engine.TabIndex = 6
        Me.TabPg_Engine.Text = "Measurements"
        Me.TabPg_Engine.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel26
        '
        Me.TableLayoutPanel26.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel26.ColumnCount = 5
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel26.Controls.Add(Me.Lbl_Nm_CTSensor_I3, 2, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.Lbl_Nm_CTSensor_I1, 0, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.Lbl_Nm_CTSensor_I2, 1, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.Lbl_Val_CTSensor_I1, 0, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.Lbl_Val_CTSensor_I2, 1, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.Lbl_Val_CTSensor_I3, 2, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.Lbl_Nm_CTSensor_I5, 4, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.Lbl_Val_CTSensor_I5, 4, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.Lbl_Nm_CTSensor_I4, 3, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.Lbl_Val_CTSensor_I4, 3, 1)
        Me.TableLayoutPanel26.Location = New System.Drawing.Point(480, 267)
        Me.TableLayoutPanel26.Name = "TableLayoutPanel26"
        Me.TableLayoutPanel26.RowCount = 2
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel26.Size = New System.Drawing.Size(425, 50)
        Me.TableLayoutPanel26.TabIndex = 49
        Me.TableLayoutPanel26.Visible = False
        '
        'Lbl_Nm_CTSensor_I3
        '
        Me.Lbl_Nm_CTSensor_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_CTSensor_I3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_CTSensor_I3.Location = New System.Drawing.Point(172, 1)
        Me.Lbl_Nm_CTSensor_I3.Name = "Lbl_Nm_CTSensor_I3"
        Me.Lbl_Nm_CTSensor_I3.Size = New System.Drawing.Size(77, 23)
        Me.Lbl_Nm_CTSensor_I3.TabIndex = 11
        Me.Lbl_Nm_CTSensor_I3.Text = "CT I3"
        Me.Lbl_Nm_CTSensor_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_CTSensor_I1
        '
        Me.Lbl_Nm_CTSensor_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_CTSensor_I1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_CTSensor_I1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_CTSensor_I1.Name = "Lbl_Nm_CTSensor_I1"
        Me.Lbl_Nm_CTSensor_I1.Size = New System.Drawing.Size(77, 23)
        Me.Lbl_Nm_CTSensor_I1.TabIndex = 8
        Me.Lbl_Nm_CTSensor_I1.Text = "CT I1"
        Me.Lbl_Nm_CTSensor_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_CTSensor_I2
        '
        Me.Lbl_Nm_CTSensor_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_CTSensor_I2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_CTSensor_I2.Location = New System.Drawing.Point(88, 1)
        Me.Lbl_Nm_CTSensor_I2.Name = "Lbl_Nm_CTSensor_I2"
        Me.Lbl_Nm_CTSensor_I2.Size = New System.Drawing.Size(77, 23)
        Me.Lbl_Nm_CTSensor_I2.TabIndex = 9
        Me.Lbl_Nm_CTSensor_I2.Text = "CT I2"
        Me.Lbl_Nm_CTSensor_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_CTSensor_I1
        '
        Me.Lbl_Val_CTSensor_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_CTSensor_I1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_CTSensor_I1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_CTSensor_I1.Name = "Lbl_Val_CTSensor_I1"
        Me.Lbl_Val_CTSensor_I1.Size = New System.Drawing.Size(77, 24)
        Me.Lbl_Val_CTSensor_I1.TabIndex = 5
        Me.Lbl_Val_CTSensor_I1.Text = "0.0 A"
        Me.Lbl_Val_CTSensor_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_CTSensor_I2
        '
        Me.Lbl_Val_CTSensor_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_CTSensor_I2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_CTSensor_I2.Location = New System.Drawing.Point(88, 25)
        Me.Lbl_Val_CTSensor_I2.Name = "Lbl_Val_CTSensor_I2"
        Me.Lbl_Val_CTSensor_I2.Size = New System.Drawing.Size(77, 24)
        Me.Lbl_Val_CTSensor_I2.TabIndex = 6
        Me.Lbl_Val_CTSensor_I2.Text = "0.0 A"
        Me.Lbl_Val_CTSensor_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_CTSensor_I3
        '
        Me.Lbl_Val_CTSensor_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_CTSensor_I3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_CTSensor_I3.Location = New System.Drawing.Point(172, 25)
        Me.Lbl_Val_CTSensor_I3.Name = "Lbl_Val_CTSensor_I3"
        Me.Lbl_Val_CTSensor_I3.Size = New System.Drawing.Size(77, 24)
        Me.Lbl_Val_CTSensor_I3.TabIndex = 7
        Me.Lbl_Val_CTSensor_I3.Text = "0.0 A"
        Me.Lbl_Val_CTSensor_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_CTSensor_I5
        '
        Me.Lbl_Nm_CTSensor_I5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_CTSensor_I5.Location = New System.Drawing.Point(340, 1)
        Me.Lbl_Nm_CTSensor_I5.Name = "Lbl_Nm_CTSensor_I5"
        Me.Lbl_Nm_CTSensor_I5.Size = New System.Drawing.Size(81, 23)
        Me.Lbl_Nm_CTSensor_I5.TabIndex = 4
        Me.Lbl_Nm_CTSensor_I5.Text = "CT I5"
        Me.Lbl_Nm_CTSensor_I5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_CTSensor_I5
        '
        Me.Lbl_Val_CTSensor_I5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_CTSensor_I5.Location = New System.Drawing.Point(340, 25)
        Me.Lbl_Val_CTSensor_I5.Name = "Lbl_Val_CTSensor_I5"
        Me.Lbl_Val_CTSensor_I5.Size = New System.Drawing.Size(81, 24)
        Me.Lbl_Val_CTSensor_I5.TabIndex = 8
        Me.Lbl_Val_CTSensor_I5.Text = "0.0 A"
        Me.Lbl_Val_CTSensor_I5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_CTSensor_I4
        '
        Me.Lbl_Nm_CTSensor_I4.AutoSize = True
        Me.Lbl_Nm_CTSensor_I4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_CTSensor_I4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Nm_CTSensor_I4.Location = New System.Drawing.Point(256, 1)
        Me.Lbl_Nm_CTSensor_I4.Name = "Lbl_Nm_CTSensor_I4"
        Me.Lbl_Nm_CTSensor_I4.Size = New System.Drawing.Size(77, 23)
        Me.Lbl_Nm_CTSensor_I4.TabIndex = 12
        Me.Lbl_Nm_CTSensor_I4.Text = "CT I4"
        Me.Lbl_Nm_CTSensor_I4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_CTSensor_I4
        '
        Me.Lbl_Val_CTSensor_I4.AutoSize = True
        Me.Lbl_Val_CTSensor_I4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_CTSensor_I4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Val_CTSensor_I4.Location = New System.Drawing.Point(256, 25)
        Me.Lbl_Val_CTSensor_I4.Name = "Lbl_Val_CTSensor_I4"
        Me.Lbl_Val_CTSensor_I4.Size = New System.Drawing.Size(77, 24)
        Me.Lbl_Val_CTSensor_I4.TabIndex = 13
        Me.Lbl_Val_CTSensor_I4.Text = "0.0 A"
        Me.Lbl_Val_CTSensor_I4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_CTSensorCurrent
        '
        Me.Lbl_CTSensorCurrent.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Lbl_CTSensorCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_CTSensorCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_CTSensorCurrent.Location = New System.Drawing.Point(480, 236)
        Me.Lbl_CTSensorCurrent.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_CTSensorCurrent.Name = "Lbl_CTSensorCurrent"
        Me.Lbl_CTSensorCurrent.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_CTSensorCurrent.TabIndex = 50
        Me.Lbl_CTSensorCurrent.Text = "DC Params Voltage"
        Me.Lbl_CTSensorCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_CTSensorCurrent.Visible = False
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel11.ColumnCount = 5
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Nm_DcParams_VBat3, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Nm_DcParams_VBat1, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Nm_DcParams_VBat2, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Val_DcParams_VBat1, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Val_DcParams_VBat2, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Val_DcParams_VBat3, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Nm_DcParams_Vtarget, 4, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Val_DcParams_Vtarget, 4, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Nm_DcParams_VBat4, 3, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Val_DcParams_VBat4, 3, 1)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(480, 160)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(425, 50)
        Me.TableLayoutPanel11.TabIndex = 47
        '
        'Lbl_Nm_DcParams_VBat3
        '
        Me.Lbl_Nm_DcParams_VBat3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_DcParams_VBat3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_DcParams_VBat3.Location = New System.Drawing.Point(172, 1)
        Me.Lbl_Nm_DcParams_VBat3.Name = "Lbl_Nm_DcParams_VBat3"
        Me.Lbl_Nm_DcParams_VBat3.Size = New System.Drawing.Size(77, 23)
        Me.Lbl_Nm_DcParams_VBat3.TabIndex = 11
        Me.Lbl_Nm_DcParams_VBat3.Text = "V Bat 3"
        Me.Lbl_Nm_DcParams_VBat3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_DcParams_VBat1
        '
        Me.Lbl_Nm_DcParams_VBat1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_DcParams_VBat1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_DcParams_VBat1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_DcParams_VBat1.Name = "Lbl_Nm_DcParams_VBat1"
        Me.Lbl_Nm_DcParams_VBat1.Size = New System.Drawing.Size(77, 23)
        Me.Lbl_Nm_DcParams_VBat1.TabIndex = 8
        Me.Lbl_Nm_DcParams_VBat1.Text = "V Bat 1"
        Me.Lbl_Nm_DcParams_VBat1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_DcParams_VBat2
        '
        Me.Lbl_Nm_DcParams_VBat2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_DcParams_VBat2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_DcParams_VBat2.Location = New System.Drawing.Point(88, 1)
        Me.Lbl_Nm_DcParams_VBat2.Name = "Lbl_Nm_DcParams_VBat2"
        Me.Lbl_Nm_DcParams_VBat2.Size = New System.Drawing.Size(77, 23)
        Me.Lbl_Nm_DcParams_VBat2.TabIndex = 9
        Me.Lbl_Nm_DcParams_VBat2.Text = "V Bat 2"
        Me.Lbl_Nm_DcParams_VBat2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_DcParams_VBat1
        '
        Me.Lbl_Val_DcParams_VBat1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_DcParams_VBat1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_DcParams_VBat1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_DcParams_VBat1.Name = "Lbl_Val_DcParams_VBat1"
        Me.Lbl_Val_DcParams_VBat1.Size = New System.Drawing.Size(77, 24)
        Me.Lbl_Val_DcParams_VBat1.TabIndex = 5
        Me.Lbl_Val_DcParams_VBat1.Text = "0.0 V"
        Me.Lbl_Val_DcParams_VBat1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_DcParams_VBat2
        '
        Me.Lbl_Val_DcParams_VBat2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_DcParams_VBat2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_DcParams_VBat2.Location = New System.Drawing.Point(88, 25)
        Me.Lbl_Val_DcParams_VBat2.Name = "Lbl_Val_DcParams_VBat2"
        Me.Lbl_Val_DcParams_VBat2.Size = New System.Drawing.Size(77, 24)
        Me.Lbl_Val_DcParams_VBat2.TabIndex = 6
        Me.Lbl_Val_DcParams_VBat2.Text = "0.0 V"
        Me.Lbl_Val_DcParams_VBat2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_DcParams_VBat3
        '
        Me.Lbl_Val_DcParams_VBat3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_DcParams_VBat3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_DcParams_VBat3.Location = New System.Drawing.Point(172, 25)
        Me.Lbl_Val_DcParams_VBat3.Name = "Lbl_Val_DcParams_VBat3"
        Me.Lbl_Val_DcParams_VBat3.Size = New System.Drawing.Size(77, 24)
        Me.Lbl_Val_DcParams_VBat3.TabIndex = 7
        Me.Lbl_Val_DcParams_VBat3.Text = "0.0 V"
        Me.Lbl_Val_DcParams_VBat3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_DcParams_Vtarget
        '
        Me.Lbl_Nm_DcParams_Vtarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_DcParams_Vtarget.Location = New System.Drawing.Point(340, 1)
        Me.Lbl_Nm_DcParams_Vtarget.Name = "Lbl_Nm_DcParams_Vtarget"
        Me.Lbl_Nm_DcParams_Vtarget.Size = New System.Drawing.Size(81, 23)
        Me.Lbl_Nm_DcParams_Vtarget.TabIndex = 4
        Me.Lbl_Nm_DcParams_Vtarget.Text = "V Target"
        Me.Lbl_Nm_DcParams_Vtarget.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_DcParams_Vtarget
        '
        Me.Lbl_Val_DcParams_Vtarget.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_DcParams_Vtarget.Location = New System.Drawing.Point(340, 25)
        Me.Lbl_Val_DcParams_Vtarget.Name = "Lbl_Val_DcParams_Vtarget"
        Me.Lbl_Val_DcParams_Vtarget.Size = New System.Drawing.Size(81, 24)
        Me.Lbl_Val_DcParams_Vtarget.TabIndex = 8
        Me.Lbl_Val_DcParams_Vtarget.Text = "0.000 V"
        Me.Lbl_Val_DcParams_Vtarget.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_DcParams_VBat4
        '
        Me.Lbl_Nm_DcParams_VBat4.AutoSize = True
        Me.Lbl_Nm_DcParams_VBat4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_DcParams_VBat4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Nm_DcParams_VBat4.Location = New System.Drawing.Point(256, 1)
        Me.Lbl_Nm_DcParams_VBat4.Name = "Lbl_Nm_DcParams_VBat4"
        Me.Lbl_Nm_DcParams_VBat4.Size = New System.Drawing.Size(77, 23)
        Me.Lbl_Nm_DcParams_VBat4.TabIndex = 12
        Me.Lbl_Nm_DcParams_VBat4.Text = "V Bat 4"
        Me.Lbl_Nm_DcParams_VBat4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_DcParams_VBat4
        '
        Me.Lbl_Val_DcParams_VBat4.AutoSize = True
        Me.Lbl_Val_DcParams_VBat4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_DcParams_VBat4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Val_DcParams_VBat4.Location = New System.Drawing.Point(256, 25)
        Me.Lbl_Val_DcParams_VBat4.Name = "Lbl_Val_DcParams_VBat4"
        Me.Lbl_Val_DcParams_VBat4.Size = New System.Drawing.Size(77, 24)
        Me.Lbl_Val_DcParams_VBat4.TabIndex = 13
        Me.Lbl_Val_DcParams_VBat4.Text = "0.0 V"
        Me.Lbl_Val_DcParams_VBat4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_OtherDcParamsVoltage
        '
        Me.Lbl_OtherDcParamsVoltage.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_OtherDcParamsVoltage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_OtherDcParamsVoltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_OtherDcParamsVoltage.Location = New System.Drawing.Point(480, 129)
        Me.Lbl_OtherDcParamsVoltage.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_OtherDcParamsVoltage.Name = "Lbl_OtherDcParamsVoltage"
        Me.Lbl_OtherDcParamsVoltage.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_OtherDcParamsVoltage.TabIndex = 48
        Me.Lbl_OtherDcParamsVoltage.Text = "DC Params Voltage"
        Me.Lbl_OtherDcParamsVoltage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 470.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Nm_BattGroupParams_Load, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Nm_BattGroupParams_VBus, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Nm_BattGroupParams_IBat, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Nm_BattGroupParams_RemainingBattAh, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Val_BattGroupParams_VBus, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Val_BattGroupParams_IBat, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Val_BattGroupParams_RemainingBattAh, 3, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Val_BattGroupParams_Load, 2, 1)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(480, 53)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(425, 50)
        Me.TableLayoutPanel10.TabIndex = 45
        '
        'Lbl_Nm_BattGroupParams_Load
        '
        Me.Lbl_Nm_BattGroupParams_Load.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_BattGroupParams_Load.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_BattGroupParams_Load.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Nm_BattGroupParams_Load.Name = "Lbl_Nm_BattGroupParams_Load"
        Me.Lbl_Nm_BattGroupParams_Load.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_BattGroupParams_Load.TabIndex = 11
        Me.Lbl_Nm_BattGroupParams_Load.Text = "Load"
        Me.Lbl_Nm_BattGroupParams_Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_BattGroupParams_VBus
        '
        Me.Lbl_Nm_BattGroupParams_VBus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_BattGroupParams_VBus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_BattGroupParams_VBus.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_BattGroupParams_VBus.Name = "Lbl_Nm_BattGroupParams_VBus"
        Me.Lbl_Nm_BattGroupParams_VBus.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_BattGroupParams_VBus.TabIndex = 8
        Me.Lbl_Nm_BattGroupParams_VBus.Text = "VBus"
        Me.Lbl_Nm_BattGroupParams_VBus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_BattGroupParams_IBat
        '
        Me.Lbl_Nm_BattGroupParams_IBat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_BattGroupParams_IBat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
    End Sub

End Class
End Namespace
