Namespace D9001D
Partial Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
 
        '
        'GrpBx_Cnfg_Mdl_TimeAdj
        '
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Size = New System.Drawing.Size(400, 130)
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
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Location = New System.Drawing.Point(10, 22)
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
        Me.TblLytPnl_Time.Size = New System.Drawing.Size(400, 50)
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
        Me.Lbl_Time.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Time.TabIndex = 37
        Me.Lbl_Time.Text = "Time"
        Me.Lbl_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Engine
        '
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Mains_Cap_VoltImb_AnOutTrpPer)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Mains_Cap_DiffTP)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Mains_Cap_p1p2)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Mains_Cap_t1t2)
        Me.TabPg_Engine.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Engine.Name = "TabPg_Engine"
        Me.TabPg_Engine.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Engine.TabIndex = 6
        Me.TabPg_Engine.Text = "Compressor"
        Me.TabPg_Engine.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Mains_Nm_C_T1_T2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Mains_Nm_B_P1_P2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Mains_Val_C_T1_T2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Mains_Val_B_P1_P2, 1, 1)
        Me.TableLayoutPanel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(19, 167)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(400, 50)
        Me.TableLayoutPanel4.TabIndex = 23
        '
        'Lbl_Mains_Nm_C_T1_T2
        '
        Me.Lbl_Mains_Nm_C_T1_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T1_T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_C_T1_T2.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_C_T1_T2.Name = "Lbl_Mains_Nm_C_T1_T2"
        Me.Lbl_Mains_Nm_C_T1_T2.Size = New System.Drawing.Size(192, 23)
        Me.Lbl_Mains_Nm_C_T1_T2.TabIndex = 2
        Me.Lbl_Mains_Nm_C_T1_T2.Text = "T1-T2"
        Me.Lbl_Mains_Nm_C_T1_T2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_B_P1_P2
        '
        Me.Lbl_Mains_Nm_B_P1_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_B_P1_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_B_P1_P2.Location = New System.Drawing.Point(203, 1)
        Me.Lbl_Mains_Nm_B_P1_P2.Name = "Lbl_Mains_Nm_B_P1_P2"
        Me.Lbl_Mains_Nm_B_P1_P2.Size = New System.Drawing.Size(193, 23)
        Me.Lbl_Mains_Nm_B_P1_P2.TabIndex = 3
        Me.Lbl_Mains_Nm_B_P1_P2.Text = "P1-P2"
        Me.Lbl_Mains_Nm_B_P1_P2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T1_T2
        '
        Me.Lbl_Mains_Val_C_T1_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T1_T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_C_T1_T2.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_C_T1_T2.Name = "Lbl_Mains_Val_C_T1_T2"
        Me.Lbl_Mains_Val_C_T1_T2.Size = New System.Drawing.Size(192, 24)
        Me.Lbl_Mains_Val_C_T1_T2.TabIndex = 9
        Me.Lbl_Mains_Val_C_T1_T2.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T1_T2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_B_P1_P2
        '
        Me.Lbl_Mains_Val_B_P1_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_B_P1_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_B_P1_P2.Location = New System.Drawing.Point(203, 25)
        Me.Lbl_Mains_Val_B_P1_P2.Name = "Lbl_Mains_Val_B_P1_P2"
        Me.Lbl_Mains_Val_B_P1_P2.Size = New System.Drawing.Size(193, 24)
        Me.Lbl_Mains_Val_B_P1_P2.TabIndex = 10
        Me.Lbl_Mains_Val_B_P1_P2.Text = "0.0 Bar"
        Me.Lbl_Mains_Val_B_P1_P2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_DiffTP
        '
        Me.Lbl_Mains_Cap_DiffTP.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Lbl_Mains_Cap_DiffTP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_DiffTP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_DiffTP.Location = New System.Drawing.Point(19, 136)
        Me.Lbl_Mains_Cap_DiffTP.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_DiffTP.Name = "Lbl_Mains_Cap_DiffTP"
        Me.Lbl_Mains_Cap_DiffTP.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_DiffTP.TabIndex = 24
        Me.Lbl_Mains_Cap_DiffTP.Text = "T1-T2 / P1-P2"
        Me.Lbl_Mains_Cap_DiffTP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Mains_Nm_B_P1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Mains_Nm_B_P2, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Mains_Val_B_P1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Mains_Val_B_P2, 1, 1)
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(476, 53)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(400, 50)
        Me.TableLayoutPanel3.TabIndex = 21
        '
        'Lbl_Mains_Nm_B_P1
        '
        Me.Lbl_Mains_Nm_B_P1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_B_P1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_B_P1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_B_P1.Name = "Lbl_Mains_Nm_B_P1"
        Me.Lbl_Mains_Nm_B_P1.Size = New System.Drawing.Size(192, 23)
        Me.Lbl_Mains_Nm_B_P1.TabIndex = 2
        Me.Lbl_Mains_Nm_B_P1.Text = "P1"
        Me.Lbl_Mains_Nm_B_P1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_B_P2
        '
        Me.Lbl_Mains_Nm_B_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_B_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_B_P2.Location = New System.Drawing.Point(203, 1)
        Me.Lbl_Mains_Nm_B_P2.Name = "Lbl_Mains_Nm_B_P2"
        Me.Lbl_Mains_Nm_B_P2.Size = New System.Drawing.Size(193, 23)
        Me.Lbl_Mains_Nm_B_P2.TabIndex = 3
        Me.Lbl_Mains_Nm_B_P2.Text = "P2"
        Me.Lbl_Mains_Nm_B_P2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_B_P1
        '
        Me.Lbl_Mains_Val_B_P1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_B_P1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_B_P1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_B_P1.Name = "Lbl_Mains_Val_B_P1"
        Me.Lbl_Mains_Val_B_P1.Size = New System.Drawing.Size(192, 24)
        Me.Lbl_Mains_Val_B_P1.TabIndex = 9
        Me.Lbl_Mains_Val_B_P1.Text = "0.0 Bar"
        Me.Lbl_Mains_Val_B_P1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_B_P2
        '
        Me.Lbl_Mains_Val_B_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_B_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_B_P2.Location = New System.Drawing.Point(203, 25)
        Me.Lbl_Mains_Val_B_P2.Name = "Lbl_Mains_Val_B_P2"
        Me.Lbl_Mains_Val_B_P2.Size = New System.Drawing.Size(193, 24)
        Me.Lbl_Mains_Val_B_P2.TabIndex = 10
        Me.Lbl_Mains_Val_B_P2.Text = "0.0 Bar"
        Me.Lbl_Mains_Val_B_P2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_p1p2
        '
        Me.Lbl_Mains_Cap_p1p2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_Mains_Cap_p1p2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_p1p2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_p1p2.Location = New System.Drawing.Point(476, 22)
        Me.Lbl_Mains_Cap_p1p2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_p1p2.Name = "Lbl_Mains_Cap_p1p2"
        Me.Lbl_Mains_Cap_p1p2.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_p1p2.TabIndex = 22
        Me.Lbl_Mains_Cap_p1p2.Text = "P1 / P2"
        Me.Lbl_Mains_Cap_p1p2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Mains_Nm_C_T1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Mains_Nm_C_T2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Mains_Val_C_T1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Mains_Val_C_T2, 1, 1)
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(19, 53)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(400, 50)
        Me.TableLayoutPanel2.TabIndex = 19
        '
        'Lbl_Mains_Nm_C_T1
        '
        Me.Lbl_Mains_Nm_C_T1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_C_T1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_C_T1.Name = "Lbl_Mains_Nm_C_T1"
        Me.Lbl_Mains_Nm_C_T1.Size = New System.Drawing.Size(192, 23)
        Me.Lbl_Mains_Nm_C_T1.TabIndex = 2
        Me.Lbl_Mains_Nm_C_T1.Text = "T1"
        Me.Lbl_Mains_Nm_C_T1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_C_T2
        '
        Me.Lbl_Mains_Nm_C_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_C_T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_C_T2.Location = New System.Drawing.Point(203, 1)
        Me.Lbl_Mains_Nm_C_T2.Name = "Lbl_Mains_Nm_C_T2"
        Me.Lbl_Mains_Nm_C_T2.Size = New System.Drawing.Size(193, 23)
        Me.Lbl_Mains_Nm_C_T2.TabIndex = 3
        Me.Lbl_Mains_Nm_C_T2.Text = "T2"
        Me.Lbl_Mains_Nm_C_T2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T1
        '
        Me.Lbl_Mains_Val_C_T1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_C_T1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_C_T1.Name = "Lbl_Mains_Val_C_T1"
        Me.Lbl_Mains_Val_C_T1.Size = New System.Drawing.Size(192, 24)
        Me.Lbl_Mains_Val_C_T1.TabIndex = 9
        Me.Lbl_Mains_Val_C_T1.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_C_T2
        '
        Me.Lbl_Mains_Val_C_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_C_T2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_C_T2.Location = New System.Drawing.Point(203, 25)
        Me.Lbl_Mains_Val_C_T2.Name = "Lbl_Mains_Val_C_T2"
        Me.Lbl_Mains_Val_C_T2.Size = New System.Drawing.Size(193, 24)
        Me.Lbl_Mains_Val_C_T2.TabIndex = 10
        Me.Lbl_Mains_Val_C_T2.Text = "0 °C"
        Me.Lbl_Mains_Val_C_T2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_t1t2
        '
        Me.Lbl_Mains_Cap_t1t2.BackColor = System.Drawing.Color.Red
        Me.Lbl_Mains_Cap_t1t2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_t1t2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_t1t2.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Mains_Cap_t1t2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_t1t2.Name = "Lbl_Mains_Cap_t1t2"
        Me.Lbl_Mains_Cap_t1t2.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_t1t2.TabIndex = 20
        Me.Lbl_Mains_Cap_t1t2.Text = "T1 / T2"
        Me.Lbl_Mains_Cap_t1t2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_DigitalIn
        '
        Me.TabPg_DigitalIn.Controls.Add(Me.Panel_Input_1)
        Me.TabPg_DigitalIn.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_DigitalIn.Name = "TabPg_DigitalIn"
        Me.TabPg_DigitalIn.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_DigitalIn.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_DigitalIn.TabIndex = 1
        Me.TabPg_DigitalIn.Text = "Digital Inputs"
        Me.TabPg_DigitalIn.UseVisualStyleBackColor = True
        '
        'Panel_Input_1
        '
        Me.Panel_Input_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_1)
        Me.Panel_Input_1.Controls.Add(Me.Label79)
        Me.Panel_Input_1.Controls.Add(Me.Label80)
        Me.Panel_Input_1.Controls.Add(Me.Label81)
        Me.Panel_Input_1.Location = New System.Drawing.Point(19, 22)
        Me.Panel_Input_1.Name = "Panel_Input_1"
        Me.Panel_Input_1.Size = New System.Drawing.Size(643, 194)
        Me.Panel_Input_1.TabIndex = 45
        '
        'Lbl_Input_stt_4
        '
        Me.Lbl_Input_stt_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_4.Location = New System.Drawing.Point(480, 149)
        Me.Lbl_Input_stt_4.Name = "Lbl_Input_stt_4"
        Me.Lbl_Input_stt_4.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_4.TabIndex = 78
        Me.Lbl_Input_stt_4.Text = "N/A"
        Me.Lbl_Input_stt_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_3
        '
        Me.Lbl_Input_stt_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_3.Location = New System.Drawing.Point(480, 114)
        Me.Lbl_Input_stt_3.Name = "Lbl_Input_stt_3"
        Me.Lbl_Input_stt_3.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_3.TabIndex = 77
        Me.Lbl_Input_stt_3.Text = "N/A"
        Me.Lbl_Input_stt_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_4
        '
        Me.Lbl_Input_fnc_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_4.Location = New System.Drawing.Point(170, 149)
        Me.Lbl_Input_fnc_4.Name = "Lbl_Input_fnc_4"
        Me.Lbl_Input_fnc_4.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_4.TabIndex = 76
        Me.Lbl_Input_fnc_4.Text = "Digital Input"
        Me.Lbl_Input_fnc_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_3
        '
        Me.Lbl_Input_fnc_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_3.Location = New System.Drawing.Point(170, 114)
        Me.Lbl_Input_fnc_3.Name = "Lbl_Input_fnc_3"
        Me.Lbl_Input_fnc_3.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_3.TabIndex = 75
        Me.Lbl_Input_fnc_3.Text = "Digital Input"
        Me.Lbl_Input_fnc_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_4
        '
        Me.Lbl_Input_No_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_4.Location = New System.Drawing.Point(10, 149)
        Me.Lbl_Input_No_4.Name = "Lbl_Input_No_4"
        Me.Lbl_Input_No_4.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_4.TabIndex = 74
        Me.Lbl_Input_No_4.Text = "4"
        Me.Lbl_Input_No_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_3
        '
        Me.Lbl_Input_No_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_3.Location = New System.Drawing.Point(10, 114)
        Me.Lbl_Input_No_3.Name = "Lbl_Input_No_3"
        Me.Lbl_Input_No_3.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_3.TabIndex = 73
        Me.Lbl_Input_No_3.Text = "3"
        Me.Lbl_Input_No_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_2
        '
        Me.Lbl_Input_stt_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_2.Location = New System.Drawing.Point(479, 79)
        Me.Lbl_Input_stt_2.Name = "Lbl_Input_stt_2"
        Me.Lbl_Input_stt_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_2.TabIndex = 72
        Me.Lbl_Input_stt_2.Text = "N/A"
        Me.Lbl_Input_stt_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_1
        '
        Me.Lbl_Input_stt_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_1.Location = New System.Drawing.Point(479, 44)
        Me.Lbl_Input_stt_1.Name = "Lbl_Input_stt_1"
        Me.Lbl_Input_stt_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_1.TabIndex = 71
        Me.Lbl_Input_stt_1.Text = "N/A"
        Me.Lbl_Input_stt_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_2
        '
        Me.Lbl_Input_fnc_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_2.Location = New System.Drawing.Point(169, 79)
        Me.Lbl_Input_fnc_2.Name = "Lbl_Input_fnc_2"
        Me.Lbl_Input_fnc_2.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_2.TabIndex = 60
        Me.Lbl_Input_fnc_2.Text = "Digital Input"
        Me.Lbl_Input_fnc_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_1
        '
        Me.Lbl_Input_fnc_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_1.Location = New System.Drawing.Point(169, 44)
        Me.Lbl_Input_fnc_1.Name = "Lbl_Input_fnc_1"
        Me.Lbl_Input_fnc_1.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_1.TabIndex = 59
        Me.Lbl_Input_fnc_1.Text = "Digital Input"
        Me.Lbl_Input_fnc_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_2
        '
        Me.Lbl_Input_No_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_2.Location = New System.Drawing.Point(9, 79)
        Me.Lbl_Input_No_2.Name = "Lbl_Input_No_2"
        Me.Lbl_Input_No_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_2.TabIndex = 48
        Me.Lbl_Input_No_2.Text = "2"
        Me.Lbl_Input_No_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_1
        '
        Me.Lbl_Input_No_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_1.Location = New System.Drawing.Point(9, 44)
        Me.Lbl_Input_No_1.Name = "Lbl_Input_No_1"
        Me.Lbl_Input_No_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_1.TabIndex = 47
        Me.Lbl_Input_No_1.Text = "1"
        Me.Lbl_Input_No_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(479, 9)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(150, 30)
        Me.Label79.TabIndex = 45
        Me.Label79.Text = "State"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(169, 9)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(300, 30)
        Me.Label80.TabIndex = 44
        Me.Label80.Text = "Function Name"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(9, 9)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(150, 30)
        Me.Label81.TabIndex = 43
        Me.Label81.Text = "Input Number"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_DigitalOut
        '
        Me.TabPg_DigitalOut.Controls.Add(Me.Panel_Output_1)
        Me.TabPg_DigitalOut.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_DigitalOut.Name = "TabPg_DigitalOut"
        Me.TabPg_DigitalOut.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_DigitalOut.TabIndex = 8
        Me.TabPg_DigitalOut.Text = "Digital Outputs"
        Me.TabPg_DigitalOut.UseVisualStyleBackColor = True
        '
        'Panel_Output_1
        '
        Me.Panel_Output_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_5)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_5)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_5)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_4)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_3)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_4)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_3)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_4)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_3)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_stt_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_fnc_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_2)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_1)
        Me.Panel_Output_1.Controls.Add(Me.Label345)
        Me.Panel_Output_1.Controls.Add(Me.Label346)
        Me.Panel_Output_1.Controls.Add(Me.Label347)
        Me.Panel_Output_1.Location = New System.Drawing.Point(19, 22)
        Me.Panel_Output_1.Name = "Panel_Output_1"
        Me.Panel_Output_1.Size = New System.Drawing.Size(643, 226)
        Me.Panel_Output_1.TabIndex = 48
        '
        'Lbl_Output_stt_5
        '
        Me.Lbl_Output_stt_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_stt_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_stt_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_stt_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_stt_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_stt_5.Location = New System.Drawing.Point(480, 186)
        Me.Lbl_Output_stt_5.Name = "Lbl_Output_stt_5"
        Me.Lbl_Output_stt_5.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_stt_5.TabIndex = 81
        Me.Lbl_Output_stt_5.Text = "N/A"
        Me.Lbl_Output_stt_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_fnc_5
        '
        Me.Lbl_Output_fnc_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_fnc_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_fnc_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_fnc_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_fnc_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_fnc_5.Location = New System.Drawing.Point(170, 186)
        Me.Lbl_Output_fnc_5.Name = "Lbl_Output_fnc_5"
        Me.Lbl_Output_fnc_5.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Output_fnc_5.TabIndex = 80
        Me.Lbl_Output_fnc_5.Text = "Digital Output"
        Me.Lbl_Output_fnc_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_No_5
        '
        Me.Lbl_Output_No_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_No_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_No_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_No_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_No_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_No_5.Location = New System.Drawing.Point(10, 186)
        Me.Lbl_Output_No_5.Name = "Lbl_Output_No_5"
        Me.Lbl_Output_No_5.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_No_5.TabIndex = 79
        Me.Lbl_Output_No_5.Text = "5"
        Me.Lbl_Output_No_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Output_stt_4
        '
        Me.Lbl_Output_stt_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_stt_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_stt_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_stt_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_stt_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_stt_4.Location = New System.Drawing.Point(480, 150)
    End Sub
End Class
End Namespace
