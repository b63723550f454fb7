Namespace D9001D
Partial Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'GrpBx_Cnfg_Mdl_TimeAdj
        '
        GrpBx_Cnfg_Mdl_TimeAdj.Controls.Add(TblLytPnl_Cnfg_Gnrl_Time_1)
        GrpBx_Cnfg_Mdl_TimeAdj.Controls.Add(Btn_Cnfg_Mdl_TimeAdj)
        GrpBx_Cnfg_Mdl_TimeAdj.Location = New System.Drawing.Point(19, 118)
        GrpBx_Cnfg_Mdl_TimeAdj.Name = "GrpBx_Cnfg_Mdl_TimeAdj"
        GrpBx_Cnfg_Mdl_TimeAdj.Size = New System.Drawing.Size(MaxEventNum, 130)
        GrpBx_Cnfg_Mdl_TimeAdj.TabIndex = 39
        GrpBx_Cnfg_Mdl_TimeAdj.TabStop = False
        GrpBx_Cnfg_Mdl_TimeAdj.Text = "Device Time Adjust"
        '
        'TblLytPnl_Cnfg_Gnrl_Time_1
        '
        TblLytPnl_Cnfg_Gnrl_Time_1.ColumnCount = 3
        TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(DtTmPckr_Cnfg_MdDate, 1, 1)
        TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(DtTmPckr_Cnfg_MdTime, 2, 1)
        TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(RdBtn_Cnfg_MdUsrTm, 0, 1)
        TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(RdBtn_Cnfg_MdPcTm, 0, 0)
        TblLytPnl_Cnfg_Gnrl_Time_1.Location = New System.Drawing.Point(RqstEvntScd, 22)
        TblLytPnl_Cnfg_Gnrl_Time_1.Name = "TblLytPnl_Cnfg_Gnrl_Time_1"
        TblLytPnl_Cnfg_Gnrl_Time_1.RowCount = 2
        TblLytPnl_Cnfg_Gnrl_Time_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TblLytPnl_Cnfg_Gnrl_Time_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TblLytPnl_Cnfg_Gnrl_Time_1.Size = New System.Drawing.Size(300, 60)
        TblLytPnl_Cnfg_Gnrl_Time_1.TabIndex = 1
        '
        'DtTmPckr_Cnfg_MdDate
        '
        DtTmPckr_Cnfg_MdDate.CustomFormat = "dd.MM.yyyy"
        DtTmPckr_Cnfg_MdDate.Dock = System.Windows.Forms.DockStyle.Fill
        DtTmPckr_Cnfg_MdDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        DtTmPckr_Cnfg_MdDate.Location = New System.Drawing.Point(123, 33)
        DtTmPckr_Cnfg_MdDate.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        DtTmPckr_Cnfg_MdDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        DtTmPckr_Cnfg_MdDate.Name = "DtTmPckr_Cnfg_MdDate"
        DtTmPckr_Cnfg_MdDate.ShowUpDown = True
        DtTmPckr_Cnfg_MdDate.Size = New System.Drawing.Size(84, 20)
        DtTmPckr_Cnfg_MdDate.TabIndex = 3
        DtTmPckr_Cnfg_MdDate.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'DtTmPckr_Cnfg_MdTime
        '
        DtTmPckr_Cnfg_MdTime.Dock = System.Windows.Forms.DockStyle.Fill
        DtTmPckr_Cnfg_MdTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        DtTmPckr_Cnfg_MdTime.Location = New System.Drawing.Point(213, 33)
        DtTmPckr_Cnfg_MdTime.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        DtTmPckr_Cnfg_MdTime.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        DtTmPckr_Cnfg_MdTime.Name = "DtTmPckr_Cnfg_MdTime"
        DtTmPckr_Cnfg_MdTime.ShowUpDown = True
        DtTmPckr_Cnfg_MdTime.Size = New System.Drawing.Size(84, 20)
        DtTmPckr_Cnfg_MdTime.TabIndex = 4
        DtTmPckr_Cnfg_MdTime.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'RdBtn_Cnfg_MdUsrTm
        '
        RdBtn_Cnfg_MdUsrTm.AutoSize = True
        RdBtn_Cnfg_MdUsrTm.Dock = System.Windows.Forms.DockStyle.Fill
        RdBtn_Cnfg_MdUsrTm.Location = New System.Drawing.Point(3, 33)
        RdBtn_Cnfg_MdUsrTm.Name = "RdBtn_Cnfg_MdUsrTm"
        RdBtn_Cnfg_MdUsrTm.Size = New System.Drawing.Size(114, 24)
        RdBtn_Cnfg_MdUsrTm.TabIndex = 2
        RdBtn_Cnfg_MdUsrTm.Text = "User Time"
        RdBtn_Cnfg_MdUsrTm.UseVisualStyleBackColor = True
        '
        'RdBtn_Cnfg_MdPcTm
        '
        RdBtn_Cnfg_MdPcTm.AutoSize = True
        RdBtn_Cnfg_MdPcTm.Checked = True
        RdBtn_Cnfg_MdPcTm.Dock = System.Windows.Forms.DockStyle.Fill
        RdBtn_Cnfg_MdPcTm.Location = New System.Drawing.Point(3, 3)
        RdBtn_Cnfg_MdPcTm.Name = "RdBtn_Cnfg_MdPcTm"
        RdBtn_Cnfg_MdPcTm.Size = New System.Drawing.Size(114, 24)
        RdBtn_Cnfg_MdPcTm.TabIndex = 0
        RdBtn_Cnfg_MdPcTm.TabStop = True
        RdBtn_Cnfg_MdPcTm.Text = "PC Time"
        RdBtn_Cnfg_MdPcTm.UseVisualStyleBackColor = True
        '
        'Btn_Cnfg_Mdl_TimeAdj
        '
        Btn_Cnfg_Mdl_TimeAdj.Location = New System.Drawing.Point(129, 94)
        Btn_Cnfg_Mdl_TimeAdj.Name = "Btn_Cnfg_Mdl_TimeAdj"
        Btn_Cnfg_Mdl_TimeAdj.Size = New System.Drawing.Size(90, 24)
        Btn_Cnfg_Mdl_TimeAdj.TabIndex = 1
        Btn_Cnfg_Mdl_TimeAdj.Text = "Set"
        Btn_Cnfg_Mdl_TimeAdj.UseVisualStyleBackColor = True
        '
        'TblLytPnl_Time
        '
        TblLytPnl_Time.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TblLytPnl_Time.ColumnCount = 3
        TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        TblLytPnl_Time.Controls.Add(Lbl_Time_Val_Sec, 2, 1)
        TblLytPnl_Time.Controls.Add(Lbl_Time_Val_Min, 1, 1)
        TblLytPnl_Time.Controls.Add(Lbl_Time_Val_Hour, 0, 1)
        TblLytPnl_Time.Controls.Add(Lbl_Time_Nm_Sec, 2, 0)
        TblLytPnl_Time.Controls.Add(Lbl_Time_Nm_Min, 1, 0)
        TblLytPnl_Time.Controls.Add(Lbl_Time_Nm_Hour, 0, 0)
        TblLytPnl_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TblLytPnl_Time.Location = New System.Drawing.Point(19, 53)
        TblLytPnl_Time.Name = "TblLytPnl_Time"
        TblLytPnl_Time.RowCount = 2
        TblLytPnl_Time.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TblLytPnl_Time.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TblLytPnl_Time.Size = New System.Drawing.Size(MaxEventNum, 50)
        TblLytPnl_Time.TabIndex = 38
        '
        'Lbl_Time_Val_Sec
        '
        Lbl_Time_Val_Sec.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Time_Val_Sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Time_Val_Sec.Location = New System.Drawing.Point(270, 25)
        Lbl_Time_Val_Sec.Name = "Lbl_Time_Val_Sec"
        Lbl_Time_Val_Sec.Size = New System.Drawing.Size(126, 24)
        Lbl_Time_Val_Sec.TabIndex = 7
        Lbl_Time_Val_Sec.Text = "- -"
        Lbl_Time_Val_Sec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Val_Min
        '
        Lbl_Time_Val_Min.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Time_Val_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Time_Val_Min.Location = New System.Drawing.Point(137, 25)
        Lbl_Time_Val_Min.Name = "Lbl_Time_Val_Min"
        Lbl_Time_Val_Min.Size = New System.Drawing.Size(126, 24)
        Lbl_Time_Val_Min.TabIndex = 6
        Lbl_Time_Val_Min.Text = "- -"
        Lbl_Time_Val_Min.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Val_Hour
        '
        Lbl_Time_Val_Hour.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Time_Val_Hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Time_Val_Hour.Location = New System.Drawing.Point(4, 25)
        Lbl_Time_Val_Hour.Name = "Lbl_Time_Val_Hour"
        Lbl_Time_Val_Hour.Size = New System.Drawing.Size(126, 24)
        Lbl_Time_Val_Hour.TabIndex = 5
        Lbl_Time_Val_Hour.Text = "- -"
        Lbl_Time_Val_Hour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Nm_Sec
        '
        Lbl_Time_Nm_Sec.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Time_Nm_Sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Lbl_Time_Nm_Sec.Location = New System.Drawing.Point(270, 1)
        Lbl_Time_Nm_Sec.Name = "Lbl_Time_Nm_Sec"
        Lbl_Time_Nm_Sec.Size = New System.Drawing.Size(126, 23)
        Lbl_Time_Nm_Sec.TabIndex = 4
        Lbl_Time_Nm_Sec.Text = "Second"
        Lbl_Time_Nm_Sec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Nm_Min
        '
        Lbl_Time_Nm_Min.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Time_Nm_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Lbl_Time_Nm_Min.Location = New System.Drawing.Point(137, 1)
        Lbl_Time_Nm_Min.Name = "Lbl_Time_Nm_Min"
        Lbl_Time_Nm_Min.Size = New System.Drawing.Size(126, 23)
        Lbl_Time_Nm_Min.TabIndex = 3
        Lbl_Time_Nm_Min.Text = "Minute"
        Lbl_Time_Nm_Min.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Nm_Hour
        '
        Lbl_Time_Nm_Hour.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Time_Nm_Hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Time_Nm_Hour.Location = New System.Drawing.Point(4, 1)
        Lbl_Time_Nm_Hour.Name = "Lbl_Time_Nm_Hour"
        Lbl_Time_Nm_Hour.Size = New System.Drawing.Size(126, 23)
        Lbl_Time_Nm_Hour.TabIndex = 2
        Lbl_Time_Nm_Hour.Text = "Hour"
        Lbl_Time_Nm_Hour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time
        '
        Lbl_Time.BackColor = System.Drawing.Color.Red
        Lbl_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Time.Location = New System.Drawing.Point(19, 22)
        Lbl_Time.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Time.Name = "Lbl_Time"
        Lbl_Time.Size = New System.Drawing.Size(MaxEventNum, 25)
        Lbl_Time.TabIndex = 37
        Lbl_Time.Text = "Time"
        Lbl_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Engine
        '
        TabPg_Engine.Controls.Add(TableLayoutPanel10)
        TabPg_Engine.Controls.Add(Lbl_BatteryGroupParameters)
        TabPg_Engine.Controls.Add(TblLytPnl_Scada_ChargeState)
        TabPg_Engine.Controls.Add(Lbl_Mains_ChargeState)
        TabPg_Engine.Controls.Add(TableLayoutPanel2)
        TabPg_Engine.Controls.Add(Lbl_Temp_BattTempAmbientTemp)
        TabPg_Engine.Location = New System.Drawing.Point(4, 22)
        TabPg_Engine.Name = "TabPg_Engine"
        TabPg_Engine.Size = New System.Drawing.Size(1058, 651)
        TabPg_Engine.TabIndex = 6
        TabPg_Engine.Text = "Measurements"
        TabPg_Engine.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        TableLayoutPanel10.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel10.ColumnCount = 4
        TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 458.0!))
        TableLayoutPanel10.Controls.Add(Lbl_Nm_BattGroupParams_Load, 2, 0)
        TableLayoutPanel10.Controls.Add(Lbl_Nm_BattGroupParams_VBus, 0, 0)
        TableLayoutPanel10.Controls.Add(Lbl_Nm_BattGroupParams_IBat, 1, 0)
        TableLayoutPanel10.Controls.Add(Lbl_Nm_BattGroupParams_RemainingBattAh, 3, 0)
        TableLayoutPanel10.Controls.Add(Lbl_Val_BattGroupParams_VBus, 0, 1)
        TableLayoutPanel10.Controls.Add(Lbl_Val_BattGroupParams_IBat, 1, 1)
        TableLayoutPanel10.Controls.Add(Lbl_Val_BattGroupParams_RemainingBattAh, 3, 1)
        TableLayoutPanel10.Controls.Add(Lbl_Val_BattGroupParams_Load, 2, 1)
        TableLayoutPanel10.Location = New System.Drawing.Point(480, 53)
        TableLayoutPanel10.Name = "TableLayoutPanel10"
        TableLayoutPanel10.RowCount = 2
        TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel10.Size = New System.Drawing.Size(425, 50)
        TableLayoutPanel10.TabIndex = 45
        '
        'Lbl_Nm_BattGroupParams_Load
        '
        Lbl_Nm_BattGroupParams_Load.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_BattGroupParams_Load.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_BattGroupParams_Load.Location = New System.Drawing.Point(216, 1)
        Lbl_Nm_BattGroupParams_Load.Name = "Lbl_Nm_BattGroupParams_Load"
        Lbl_Nm_BattGroupParams_Load.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_BattGroupParams_Load.TabIndex = 11
        Lbl_Nm_BattGroupParams_Load.Text = "Load"
        Lbl_Nm_BattGroupParams_Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_BattGroupParams_VBus
        '
        Lbl_Nm_BattGroupParams_VBus.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_BattGroupParams_VBus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_BattGroupParams_VBus.Location = New System.Drawing.Point(4, 1)
        Lbl_Nm_BattGroupParams_VBus.Name = "Lbl_Nm_BattGroupParams_VBus"
        Lbl_Nm_BattGroupParams_VBus.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_BattGroupParams_VBus.TabIndex = 8
        Lbl_Nm_BattGroupParams_VBus.Text = "VBus"
        Lbl_Nm_BattGroupParams_VBus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_BattGroupParams_IBat
        '
        Lbl_Nm_BattGroupParams_IBat.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_BattGroupParams_IBat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_BattGroupParams_IBat.Location = New System.Drawing.Point(110, 1)
        Lbl_Nm_BattGroupParams_IBat.Name = "Lbl_Nm_BattGroupParams_IBat"
        Lbl_Nm_BattGroupParams_IBat.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_BattGroupParams_IBat.TabIndex = 9
        Lbl_Nm_BattGroupParams_IBat.Text = "IBat"
        Lbl_Nm_BattGroupParams_IBat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_BattGroupParams_RemainingBattAh
        '
        Lbl_Nm_BattGroupParams_RemainingBattAh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_BattGroupParams_RemainingBattAh.Location = New System.Drawing.Point(322, 1)
        Lbl_Nm_BattGroupParams_RemainingBattAh.Name = "Lbl_Nm_BattGroupParams_RemainingBattAh"
        Lbl_Nm_BattGroupParams_RemainingBattAh.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_BattGroupParams_RemainingBattAh.TabIndex = 4
        Lbl_Nm_BattGroupParams_RemainingBattAh.Text = "Rem.Batt Ah"
        Lbl_Nm_BattGroupParams_RemainingBattAh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_BattGroupParams_VBus
        '
        Lbl_Val_BattGroupParams_VBus.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_BattGroupParams_VBus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_BattGroupParams_VBus.Location = New System.Drawing.Point(4, 25)
        Lbl_Val_BattGroupParams_VBus.Name = "Lbl_Val_BattGroupParams_VBus"
        Lbl_Val_BattGroupParams_VBus.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_BattGroupParams_VBus.TabIndex = 5
        Lbl_Val_BattGroupParams_VBus.Text = "0.0 V"
        Lbl_Val_BattGroupParams_VBus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_BattGroupParams_IBat
        '
        Lbl_Val_BattGroupParams_IBat.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_BattGroupParams_IBat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_BattGroupParams_IBat.Location = New System.Drawing.Point(110, 25)
        Lbl_Val_BattGroupParams_IBat.Name = "Lbl_Val_BattGroupParams_IBat"
        Lbl_Val_BattGroupParams_IBat.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_BattGroupParams_IBat.TabIndex = 6
        Lbl_Val_BattGroupParams_IBat.Text = "0.0 A"
        Lbl_Val_BattGroupParams_IBat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_BattGroupParams_RemainingBattAh
        '
        Lbl_Val_BattGroupParams_RemainingBattAh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_BattGroupParams_RemainingBattAh.Location = New System.Drawing.Point(322, 25)
        Lbl_Val_BattGroupParams_RemainingBattAh.Name = "Lbl_Val_BattGroupParams_RemainingBattAh"
        Lbl_Val_BattGroupParams_RemainingBattAh.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_BattGroupParams_RemainingBattAh.TabIndex = 8
        Lbl_Val_BattGroupParams_RemainingBattAh.Text = "0.0 Ah"
        Lbl_Val_BattGroupParams_RemainingBattAh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_BattGroupParams_Load
        '
        Lbl_Val_BattGroupParams_Load.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_BattGroupParams_Load.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_BattGroupParams_Load.Location = New System.Drawing.Point(216, 25)
        Lbl_Val_BattGroupParams_Load.Name = "Lbl_Val_BattGroupParams_Load"
        Lbl_Val_BattGroupParams_Load.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_BattGroupParams_Load.TabIndex = 7
        Lbl_Val_BattGroupParams_Load.Text = "0.0 kW"
        Lbl_Val_BattGroupParams_Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_BatteryGroupParameters
        '
        Lbl_BatteryGroupParameters.BackColor = System.Drawing.Color.CadetBlue
        Lbl_BatteryGroupParameters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_BatteryGroupParameters.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_BatteryGroupParameters.Location = New System.Drawing.Point(480, 22)
        Lbl_BatteryGroupParameters.Margin = New System.Windows.Forms.Padding(3)
        Lbl_BatteryGroupParameters.Name = "Lbl_BatteryGroupParameters"
        Lbl_BatteryGroupParameters.Size = New System.Drawing.Size(425, 25)
        Lbl_BatteryGroupParameters.TabIndex = 46
        Lbl_BatteryGroupParameters.Text = "Battery Group"
        Lbl_BatteryGroupParameters.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Scada_ChargeState
        '
        TblLytPnl_Scada_ChargeState.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TblLytPnl_Scada_ChargeState.ColumnCount = 4
        TblLytPnl_Scada_ChargeState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        TblLytPnl_Scada_ChargeState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        TblLytPnl_Scada_ChargeState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        TblLytPnl_Scada_ChargeState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 458.0!))
        TblLytPnl_Scada_ChargeState.Controls.Add(Lbl_Nm_ChargeState_BatteryVolt, 2, 0)
        TblLytPnl_Scada_ChargeState.Controls.Add(Lbl_Nm_ChargeState_BatSoc, 0, 0)
        TblLytPnl_Scada_ChargeState.Controls.Add(Lbl_Nm_ChargeState_Load, 1, 0)
        TblLytPnl_Scada_ChargeState.Controls.Add(Lbl_Nm_ChargeState_BatteryCurrent, 3, 0)
        TblLytPnl_Scada_ChargeState.Controls.Add(Lbl_Val_ChargeState_BatSoc, 0, 1)
        TblLytPnl_Scada_ChargeState.Controls.Add(Lbl_Val_ChargeState_Load, 1, 1)
        TblLytPnl_Scada_ChargeState.Controls.Add(Lbl_Val_ChargeState_BatteryCurrent, 3, 1)
        TblLytPnl_Scada_ChargeState.Controls.Add(Lbl_Val_ChargeState_BatteryVolt, 2, 1)
        TblLytPnl_Scada_ChargeState.Location = New System.Drawing.Point(19, 53)
        TblLytPnl_Scada_ChargeState.Name = "TblLytPnl_Scada_ChargeState"
        TblLytPnl_Scada_ChargeState.RowCount = 2
        TblLytPnl_Scada_ChargeState.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TblLytPnl_Scada_ChargeState.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TblLytPnl_Scada_ChargeState.Size = New System.Drawing.Size(425, 50)
        TblLytPnl_Scada_ChargeState.TabIndex = 41
        '
        'Lbl_Nm_ChargeState_BatteryVolt
        '
        Lbl_Nm_ChargeState_BatteryVolt.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_ChargeState_BatteryVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_ChargeState_BatteryVolt.Location = New System.Drawing.Point(216, 1)
        Lbl_Nm_ChargeState_BatteryVolt.Name = "Lbl_Nm_ChargeState_BatteryVolt"
        Lbl_Nm_ChargeState_BatteryVolt.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_ChargeState_BatteryVolt.TabIndex = 11
        Lbl_Nm_ChargeState_BatteryVolt.Text = "Batt Voltage"
        Lbl_Nm_ChargeState_BatteryVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_ChargeState_BatSoc
        '
        Lbl_Nm_ChargeState_BatSoc.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_ChargeState_BatSoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_ChargeState_BatSoc.Location = New System.Drawing.Point(4, 1)
        Lbl_Nm_ChargeState_BatSoc.Name = "Lbl_Nm_ChargeState_BatSoc"
        Lbl_Nm_ChargeState_BatSoc.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_ChargeState_BatSoc.TabIndex = 8
        Lbl_Nm_ChargeState_BatSoc.Text = "Bat SOC"
        Lbl_Nm_ChargeState_BatSoc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_ChargeState_Load
        '
        Lbl_Nm_ChargeState_Load.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_ChargeState_Load.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_ChargeState_Load.Location = New System.Drawing.Point(110, 1)
        Lbl_Nm_ChargeState_Load.Name = "Lbl_Nm_ChargeState_Load"
        Lbl_Nm_ChargeState_Load.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_ChargeState_Load.TabIndex = 9
        Lbl_Nm_ChargeState_Load.Text = "Load"
        Lbl_Nm_ChargeState_Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_ChargeState_BatteryCurrent
        '
        Lbl_Nm_ChargeState_BatteryCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_ChargeState_BatteryCurrent.Location = New System.Drawing.Point(322, 1)
        Lbl_Nm_ChargeState_BatteryCurrent.Name = "Lbl_Nm_ChargeState_BatteryCurrent"
        Lbl_Nm_ChargeState_BatteryCurrent.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_ChargeState_BatteryCurrent.TabIndex = 4
        Lbl_Nm_ChargeState_BatteryCurrent.Text = "Batt Current"
        Lbl_Nm_ChargeState_BatteryCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_ChargeState_BatSoc
        '
        Lbl_Val_ChargeState_BatSoc.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_ChargeState_BatSoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_ChargeState_BatSoc.Location = New System.Drawing.Point(4, 25)
        Lbl_Val_ChargeState_BatSoc.Name = "Lbl_Val_ChargeState_BatSoc"
        Lbl_Val_ChargeState_BatSoc.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_ChargeState_BatSoc.TabIndex = 5
        Lbl_Val_ChargeState_BatSoc.Text = "0 %"
        Lbl_Val_ChargeState_BatSoc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_ChargeState_Load
        '
        Lbl_Val_ChargeState_Load.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_ChargeState_Load.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_ChargeState_Load.Location = New System.Drawing.Point(110, 25)
        Lbl_Val_ChargeState_Load.Name = "Lbl_Val_ChargeState_Load"
        Lbl_Val_ChargeState_Load.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_ChargeState_Load.TabIndex = 6
        Lbl_Val_ChargeState_Load.Text = "0.0 A"
        Lbl_Val_ChargeState_Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_ChargeState_BatteryCurrent
        '
        Lbl_Val_ChargeState_BatteryCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_ChargeState_BatteryCurrent.Location = New System.Drawing.Point(322, 25)
        Lbl_Val_ChargeState_BatteryCurrent.Name = "Lbl_Val_ChargeState_BatteryCurrent"
        Lbl_Val_ChargeState_BatteryCurrent.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_ChargeState_BatteryCurrent.TabIndex = 8
        Lbl_Val_ChargeState_BatteryCurrent.Text = "0.0 A"
        Lbl_Val_ChargeState_BatteryCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_ChargeState_BatteryVolt
        '
        Lbl_Val_ChargeState_BatteryVolt.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_ChargeState_BatteryVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_ChargeState_BatteryVolt.Location = New System.Drawing.Point(216, 25)
        Lbl_Val_ChargeState_BatteryVolt.Name = "Lbl_Val_ChargeState_BatteryVolt"
        Lbl_Val_ChargeState_BatteryVolt.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_ChargeState_BatteryVolt.TabIndex = 7
        Lbl_Val_ChargeState_BatteryVolt.Text = "0.0 V"
        Lbl_Val_ChargeState_BatteryVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_ChargeState
        '
        Lbl_Mains_ChargeState.BackColor = System.Drawing.Color.CornflowerBlue
        Lbl_Mains_ChargeState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Mains_ChargeState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Mains_ChargeState.Location = New System.Drawing.Point(19, 22)
        Lbl_Mains_ChargeState.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Mains_ChargeState.Name = "Lbl_Mains_ChargeState"
        Lbl_Mains_ChargeState.Size = New System.Drawing.Size(425, 25)
        Lbl_Mains_ChargeState.TabIndex = 42
        Lbl_Mains_ChargeState.Text = "Charge State"
        Lbl_Mains_ChargeState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel2.ColumnCount = 2
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.Controls.Add(Lbl_Nm_BattBankTemp, 0, 0)
        TableLayoutPanel2.Controls.Add(Lbl_Nm_AmbientTemp, 1, 0)
        TableLayoutPanel2.Controls.Add(Lbl_Val_BattBankTemp, 0, 1)
        TableLayoutPanel2.Controls.Add(Lbl_Val_AmbientTemp, 1, 1)
        TableLayoutPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TableLayoutPanel2.Location = New System.Drawing.Point(19, 160)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 2
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel2.Size = New System.Drawing.Size(425, 50)
        TableLayoutPanel2.TabIndex = 19
        '
        'Lbl_Nm_BattBankTemp
        '
        Lbl_Nm_BattBankTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_BattBankTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Nm_BattBankTemp.Location = New System.Drawing.Point(4, 1)
        Lbl_Nm_BattBankTemp.Name = "Lbl_Nm_BattBankTemp"
        Lbl_Nm_BattBankTemp.Size = New System.Drawing.Size(205, 23)
        Lbl_Nm_BattBankTemp.TabIndex = 2
        Lbl_Nm_BattBankTemp.Text = "Batt Bank Temp"
        Lbl_Nm_BattBankTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_AmbientTemp
        '
        Lbl_Nm_AmbientTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_AmbientTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Nm_AmbientTemp.Location = New System.Drawing.Point(216, 1)
        Lbl_Nm_AmbientTemp.Name = "Lbl_Nm_AmbientTemp"
        Lbl_Nm_AmbientTemp.Size = New System.Drawing.Size(205, 23)
        Lbl_Nm_AmbientTemp.TabIndex = 3
        Lbl_Nm_AmbientTemp.Text = "Ambient Temp"
        Lbl_Nm_AmbientTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_BattBankTemp
        '
        Lbl_Val_BattBankTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_BattBankTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Val_BattBankTemp.Location = New System.Drawing.Point(4, 25)
        Lbl_Val_BattBankTemp.Name = "Lbl_Val_BattBankTemp"
        Lbl_Val_BattBankTemp.Size = New System.Drawing.Size(205, 24)
        Lbl_Val_BattBankTemp.TabIndex = 9
        Lbl_Val_BattBankTemp.Text = "0 °C"
        Lbl_Val_BattBankTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_AmbientTemp
        '
        Lbl_Val_AmbientTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_AmbientTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Val_AmbientTemp.Location = New System.Drawing.Point(216, 25)
        Lbl_Val_AmbientTemp.Name = "Lbl_Val_AmbientTemp"
        Lbl_Val_AmbientTemp.Size = New System.Drawing.Size(205, 24)
        Lbl_Val_AmbientTemp.TabIndex = RqstEvntScd
        Lbl_Val_AmbientTemp.Text = "0 °C"
        Lbl_Val_AmbientTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Temp_BattTempAmbientTemp
        '
        Lbl_Temp_BattTempAmbientTemp.BackColor = System.Drawing.Color.Coral
        Lbl_Temp_BattTempAmbientTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Temp_BattTempAmbientTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Temp_BattTempAmbientTemp.Location = New System.Drawing.Point(19, 129)
        Lbl_Temp_BattTempAmbientTemp.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Temp_BattTempAmbientTemp.Name = "Lbl_Temp_BattTempAmbientTemp"
        Lbl_Temp_BattTempAmbientTemp.Size = New System.Drawing.Size(425, 25)
        Lbl_Temp_BattTempAmbientTemp.TabIndex = 20
        Lbl_Temp_BattTempAmbientTemp.Text = "Batt Bank Temp / Ambient Temp"
        Lbl_Temp_BattTempAmbientTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_DigitalIn
        '
        TabPg_DigitalIn.Controls.Add(Panel_Input_1)
        TabPg_DigitalIn.Location = New System.Drawing.Point(4, 22)
        TabPg_DigitalIn.Name = "TabPg_DigitalIn"
        TabPg_DigitalIn.Padding = New System.Windows.Forms.Padding(3)
        TabPg_DigitalIn.Size = New System.Drawing.Size(1058, 651)
        TabPg_DigitalIn.TabIndex = 1
        TabPg_DigitalIn.Text = "Digital Inputs"
        TabPg_DigitalIn.UseVisualStyleBackColor = True
        '
        'Panel_Input_1
        '
        Panel_Input_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel_Input_1.Controls.Add(Lbl_Input_stt_3)
        Panel_Input_1.Controls.Add(Lbl_Input_fnc_3)
        Panel_Input_1.Controls.Add(Lbl_Input_No_3)
        Panel_Input_1.Controls.Add(Lbl_Input_stt_2)
        Panel_Input_1.Controls.Add(Lbl_Input_stt_1)
        Panel_Input_1.Controls.Add(Lbl_Input_fnc_2)
        Panel_Input_1.Controls.Add(Lbl_Input_fnc_1)
        Panel_Input_1.Controls.Add(Lbl_Input_No_2)
        Panel_Input_1.Controls.Add(Lbl_Input_No_1)
        Panel_Input_1.Controls.Add(Label79)
        Panel_Input_1.Controls.Add(Label80)
        Panel_Input_1.Controls.Add(Label81)
        Panel_Input_1.Location = New System.Drawing.Point(19, 22)
        Panel_Input_1.Name = "Panel_Input_1"
        Panel_Input_1.Size = New System.Drawing.Size(643, 163)
        Panel_Input_1.TabIndex = 45
        '
        'Lbl_Input_stt_3
        '
        Lbl_Input_stt_3.BackColor = System.Drawing.Color.White
        Lbl_Input_stt_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_stt_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_stt_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_stt_3.ForeColor = System.Drawing.Color.Black
        Lbl_Input_stt_3.Location = New System.Drawing.Point(480, 114)
        Lbl_Input_stt_3.Name = "Lbl_Input_stt_3"
        Lbl_Input_stt_3.Size = New System.Drawing.Size(150, 30)
        Lbl_Input_stt_3.TabIndex = 77
        Lbl_Input_stt_3.Text = "N/A"
        Lbl_Input_stt_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_3
        '
        Lbl_Input_fnc_3.BackColor = System.Drawing.Color.White
        Lbl_Input_fnc_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_fnc_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_fnc_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_fnc_3.ForeColor = System.Drawing.Color.Black
        Lbl_Input_fnc_3.Location = New System.Drawing.Point(170, 114)
        Lbl_Input_fnc_3.Name = "Lbl_Input_fnc_3"
        Lbl_Input_fnc_3.Size = New System.Drawing.Size(300, 30)
        Lbl_Input_fnc_3.TabIndex = 75
        Lbl_Input_fnc_3.Text = "Digital Input"
        Lbl_Input_fnc_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_3
        '
        Lbl_Input_No_3.BackColor = System.Drawing.Color.White
        Lbl_Input_No_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_No_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_No_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_No_3.ForeColor = System.Drawing.Color.Black
        Lbl_Input_No_3.Location = New System.Drawing.Point(RqstEvntScd, 114)
        Lbl_Input_No_3.Name = "Lbl_Input_No_3"
        Lbl_Input_No_3.Size = New System.Drawing.Size(150, 30)
        Lbl_Input_No_3.TabIndex = 73
        Lbl_Input_No_3.Text = "3"
        Lbl_Input_No_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_2
        '
        Lbl_Input_stt_2.BackColor = System.Drawing.Color.White
        Lbl_Input_stt_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_stt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_stt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_stt_2.ForeColor = System.Drawing.Color.Black
        Lbl_Input_stt_2.Location = New System.Drawing.Point(479, 79)
        Lbl_Input_stt_2.Name = "Lbl_Input_stt_2"
        Lbl_Input_stt_2.Size = New System.Drawing.Size(150, 30)
        Lbl_Input_stt_2.TabIndex = 72
        Lbl_Input_stt_2.Text = "N/A"
        Lbl_Input_stt_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_1
        '
        Lbl_Input_stt_1.BackColor = System.Drawing.Color.White
        Lbl_Input_stt_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_stt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_stt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_stt_1.ForeColor = System.Drawing.Color.Black
        Lbl_Input_stt_1.Location = New System.Drawing.Point(479, 44)
        Lbl_Input_stt_1.Name = "Lbl_Input_stt_1"
        Lbl_Input_stt_1.Size = New System.Drawing.Size(150, 30)
        Lbl_Input_stt_1.TabIndex = 71
        Lbl_Input_stt_1.Text = "N/A"
        Lbl_Input_stt_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_2
        '
        Lbl_Input_fnc_2.BackColor = System.Drawing.Color.White
        Lbl_Input_fnc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_fnc_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_fnc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_fnc_2.ForeColor = System.Drawing.Color.Black
        Lbl_Input_fnc_2.Location = New System.Drawing.Point(169, 79)
        Lbl_Input_fnc_2.Name = "Lbl_Input_fnc_2"
        Lbl_Input_fnc_2.Size = New System.Drawing.Size(300, 30)
        Lbl_Input_fnc_2.TabIndex = 60
        Lbl_Input_fnc_2.Text = "Digital Input"
        Lbl_Input_fnc_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_1
        '
        Lbl_Input_fnc_1.BackColor = System.Drawing.Color.White
        Lbl_Input_fnc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_fnc_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_fnc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_fnc_1.ForeColor = System.Drawing.Color.Black
        Lbl_Input_fnc_1.Location = New System.Drawing.Point(169, 44)
        Lbl_Input_fnc_1.Name = "Lbl_Input_fnc_1"
        Lbl_Input_fnc_1.Size = New System.Drawing.Size(300, 30)
        Lbl_Input_fnc_1.TabIndex = 59
        Lbl_Input_fnc_1.Text = "Digital Input"
        Lbl_Input_fnc_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_2
        '
        Lbl_Input_No_2.BackColor = System.Drawing.Color.White
        Lbl_Input_No_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_No_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_No_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_No_2.ForeColor = System.Drawing.Color.Black
        Lbl_Input_No_2.Location = New System.Drawing.Point(9, 79)
        Lbl_Input_No_2.Name = "Lbl_Input_No_2"
        Lbl_Input_No_2.Size = New System.Drawing.Size(150, 30)
        Lbl_Input_No_2.TabIndex = 48
        Lbl_Input_No_2.Text = "2"
        Lbl_Input_No_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_1
        '
        Lbl_Input_No_1.BackColor = System.Drawing.Color.White
        Lbl_Input_No_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Input_No_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Input_No_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Input_No_1.ForeColor = System.Drawing.Color.Black
        Lbl_Input_No_1.Location = New System.Drawing.Point(9, 44)
        Lbl_Input_No_1.Name = "Lbl_Input_No_1"
        Lbl_Input_No_1.Size = New System.Drawing.Size(150, 30)
        Lbl_Input_No_1.TabIndex = 47
        Lbl_Input_No_1.Text = "1"
        Lbl_Input_No_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label79
        '
        Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label79.ForeColor = System.Drawing.Color.Black
        Label79.Location = New System.Drawing.Point(479, 9)
        Label79.Name = "Label79"
        Label79.Size = New System.Drawing.Size(150, 30)
        Label79.TabIndex = 45
        Label79.Text = "State"
        Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label80
        '
        Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label80.ForeColor = System.Drawing.Color.Black
        Label80.Location = New System.Drawing.Point(169, 9)
    End Sub
End Class
End Namespace
