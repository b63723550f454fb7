Namespace D9001D
Partial Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Lbl_GnrlMains_Val_Pf_Tot
        '
        Me.Lbl_GnrlMains_Val_Pf_Tot.Location = New System.Drawing.Point(78, 224)
        Me.Lbl_GnrlMains_Val_Pf_Tot.Name = "Lbl_GnrlMains_Val_Pf_Tot"
        Me.Lbl_GnrlMains_Val_Pf_Tot.Size = New System.Drawing.Size(69, 26)
        Me.Lbl_GnrlMains_Val_Pf_Tot.TabIndex = 28
        Me.Lbl_GnrlMains_Val_Pf_Tot.Text = "----"
        Me.Lbl_GnrlMains_Val_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_Alrms
        '
        Me.Lbl_Gnrl_Alrms.AutoSize = True
        Me.Lbl_Gnrl_Alrms.Location = New System.Drawing.Point(423, 18)
        Me.Lbl_Gnrl_Alrms.Name = "Lbl_Gnrl_Alrms"
        Me.Lbl_Gnrl_Alrms.Size = New System.Drawing.Size(38, 13)
        Me.Lbl_Gnrl_Alrms.TabIndex = 70
        Me.Lbl_Gnrl_Alrms.Text = "Alarms"
        '
        'Lbl_Gnrl_Alarm_Val
        '
        Me.Lbl_Gnrl_Alarm_Val.AutoSize = True
        Me.Lbl_Gnrl_Alarm_Val.Location = New System.Drawing.Point(427, 41)
        Me.Lbl_Gnrl_Alarm_Val.Name = "Lbl_Gnrl_Alarm_Val"
        Me.Lbl_Gnrl_Alarm_Val.Size = New System.Drawing.Size(19, 13)
        Me.Lbl_Gnrl_Alarm_Val.TabIndex = 4
        Me.Lbl_Gnrl_Alarm_Val.Text = "...."
        '
        'PctrBx_AlrmIcn
        '
        Me.PctrBx_AlrmIcn.BackgroundImage = My.Resources.Resources.Warn
        Me.PctrBx_AlrmIcn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctrBx_AlrmIcn.Location = New System.Drawing.Point(471, 11)
        Me.PctrBx_AlrmIcn.Name = "PctrBx_AlrmIcn"
        Me.PctrBx_AlrmIcn.Size = New System.Drawing.Size(50, 25)
        Me.PctrBx_AlrmIcn.TabIndex = 36
        Me.PctrBx_AlrmIcn.TabStop = False
        '
        'GrpBx_Gnrl_KeyBrd
        '
        Me.GrpBx_Gnrl_KeyBrd.BackColor = System.Drawing.Color.Transparent
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Lbl_PnlBtn_Stop)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Lbl_PnlBtn_Run)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Up)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Down)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Right)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Stop)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Left)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Run)
        Me.GrpBx_Gnrl_KeyBrd.Location = New System.Drawing.Point(325, 20)
        Me.GrpBx_Gnrl_KeyBrd.Name = "GrpBx_Gnrl_KeyBrd"
        Me.GrpBx_Gnrl_KeyBrd.Size = New System.Drawing.Size(423, 169)
        Me.GrpBx_Gnrl_KeyBrd.TabIndex = 11
        Me.GrpBx_Gnrl_KeyBrd.TabStop = False
        '
        'Lbl_PnlBtn_Stop
        '
        Me.Lbl_PnlBtn_Stop.AutoSize = True
        Me.Lbl_PnlBtn_Stop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PnlBtn_Stop.Location = New System.Drawing.Point(342, 113)
        Me.Lbl_PnlBtn_Stop.Name = "Lbl_PnlBtn_Stop"
        Me.Lbl_PnlBtn_Stop.Size = New System.Drawing.Size(30, 13)
        Me.Lbl_PnlBtn_Stop.TabIndex = 16
        Me.Lbl_PnlBtn_Stop.Text = "OFF"
        '
        'Lbl_PnlBtn_Run
        '
        Me.Lbl_PnlBtn_Run.AutoSize = True
        Me.Lbl_PnlBtn_Run.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PnlBtn_Run.Location = New System.Drawing.Point(278, 113)
        Me.Lbl_PnlBtn_Run.Name = "Lbl_PnlBtn_Run"
        Me.Lbl_PnlBtn_Run.Size = New System.Drawing.Size(25, 13)
        Me.Lbl_PnlBtn_Run.TabIndex = 13
        Me.Lbl_PnlBtn_Run.Text = "ON"
        '
        'Btn_Pnl_Up
        '
        Me.Btn_Pnl_Up.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Up.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Up.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Up.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Up.Location = New System.Drawing.Point(90, 29)
        Me.Btn_Pnl_Up.Name = "Btn_Pnl_Up"
        Me.Btn_Pnl_Up.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Up.TabIndex = 0
        Me.Btn_Pnl_Up.Text = "˄"
        Me.Btn_Pnl_Up.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Down
        '
        Me.Btn_Pnl_Down.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Down.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Down.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Down.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Down.Location = New System.Drawing.Point(90, 103)
        Me.Btn_Pnl_Down.Name = "Btn_Pnl_Down"
        Me.Btn_Pnl_Down.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Down.TabIndex = 1
        Me.Btn_Pnl_Down.Text = "˅"
        Me.Btn_Pnl_Down.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Right
        '
        Me.Btn_Pnl_Right.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Right.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Right.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Right.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Right.Location = New System.Drawing.Point(128, 66)
        Me.Btn_Pnl_Right.Name = "Btn_Pnl_Right"
        Me.Btn_Pnl_Right.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Right.TabIndex = 2
        Me.Btn_Pnl_Right.Text = "˃"
        Me.Btn_Pnl_Right.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Stop
        '
        Me.Btn_Pnl_Stop.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Stop.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Stop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Stop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Stop.Location = New System.Drawing.Point(336, 58)
        Me.Btn_Pnl_Stop.Name = "Btn_Pnl_Stop"
        Me.Btn_Pnl_Stop.Size = New System.Drawing.Size(50, 50)
        Me.Btn_Pnl_Stop.TabIndex = 6
        Me.Btn_Pnl_Stop.Text = "0"
        Me.Btn_Pnl_Stop.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Left
        '
        Me.Btn_Pnl_Left.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Left.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Left.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Left.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Left.Location = New System.Drawing.Point(52, 67)
        Me.Btn_Pnl_Left.Name = "Btn_Pnl_Left"
        Me.Btn_Pnl_Left.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Left.TabIndex = 3
        Me.Btn_Pnl_Left.Text = "˂"
        Me.Btn_Pnl_Left.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Run
        '
        Me.Btn_Pnl_Run.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Run.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Run.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Run.Location = New System.Drawing.Point(270, 58)
        Me.Btn_Pnl_Run.Name = "Btn_Pnl_Run"
        Me.Btn_Pnl_Run.Size = New System.Drawing.Size(50, 50)
        Me.Btn_Pnl_Run.TabIndex = 4
        Me.Btn_Pnl_Run.Text = "I"
        Me.Btn_Pnl_Run.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1058, 651)
        Me.ShapeContainer1.TabIndex = 13
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BackColor = System.Drawing.Color.Gainsboro
        Me.RectangleShape1.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape1.BorderWidth = 7
        Me.RectangleShape1.CornerRadius = 12
        Me.RectangleShape1.Location = New System.Drawing.Point(15, 20)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(292, 164)
        '
        'TabPg_Mains
        '
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_FrqNCur)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_Cur)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_Cur)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_P)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_Q)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_S)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_Pf)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_Pf)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_S)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_Q)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_P)
        Me.TabPg_Mains.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_VoltImb_CurrImb)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_PhtN)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_PhtPh)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_PhtPh)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_PhtN)
        Me.TabPg_Mains.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Mains.Name = "TabPg_Mains"
        Me.TabPg_Mains.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Mains.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Mains.TabIndex = 0
        Me.TabPg_Mains.Text = "Mains"
        Me.TabPg_Mains.UseVisualStyleBackColor = True
        '
        'TblLytPnl_Main_FrqNCur
        '
        Me.TblLytPnl_Main_FrqNCur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_FrqNCur.ColumnCount = 3
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_Hz_NA, 0, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_V_Vavg, 1, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_Hz_NA, 0, 1)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_V_Vavg, 1, 1)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_I_CurrAvg, 2, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_I_CurrAvg, 2, 1)
        Me.TblLytPnl_Main_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_FrqNCur.Location = New System.Drawing.Point(19, 351)
        Me.TblLytPnl_Main_FrqNCur.Name = "TblLytPnl_Main_FrqNCur"
        Me.TblLytPnl_Main_FrqNCur.RowCount = 2
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Main_FrqNCur.TabIndex = 49
        '
        'Lbl_Mains_Nm_Hz_NA
        '
        Me.Lbl_Mains_Nm_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Hz_NA.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_Hz_NA.Name = "Lbl_Mains_Nm_Hz_NA"
        Me.Lbl_Mains_Nm_Hz_NA.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_Hz_NA.TabIndex = 2
        Me.Lbl_Mains_Nm_Hz_NA.Text = "Frequency"
        Me.Lbl_Mains_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_Vavg
        '
        Me.Lbl_Mains_Nm_V_Vavg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_Vavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_Vavg.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_V_Vavg.Name = "Lbl_Mains_Nm_V_Vavg"
        Me.Lbl_Mains_Nm_V_Vavg.Size = New System.Drawing.Size(125, 23)
        Me.Lbl_Mains_Nm_V_Vavg.TabIndex = 3
        Me.Lbl_Mains_Nm_V_Vavg.Text = "V avg"
        Me.Lbl_Mains_Nm_V_Vavg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Hz_NA
        '
        Me.Lbl_Mains_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Hz_NA.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_Hz_NA.Name = "Lbl_Mains_Val_Hz_NA"
        Me.Lbl_Mains_Val_Hz_NA.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_Hz_NA.TabIndex = 9
        Me.Lbl_Mains_Val_Hz_NA.Text = "0.0 Hz"
        Me.Lbl_Mains_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_Vavg
        '
        Me.Lbl_Mains_Val_V_Vavg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_Vavg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_Vavg.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_V_Vavg.Name = "Lbl_Mains_Val_V_Vavg"
        Me.Lbl_Mains_Val_V_Vavg.Size = New System.Drawing.Size(125, 24)
        Me.Lbl_Mains_Val_V_Vavg.TabIndex = 10
        Me.Lbl_Mains_Val_V_Vavg.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_Vavg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_I_CurrAvg
        '
        Me.Lbl_Mains_Nm_I_CurrAvg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_I_CurrAvg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_I_CurrAvg.Location = New System.Drawing.Point(269, 1)
        Me.Lbl_Mains_Nm_I_CurrAvg.Name = "Lbl_Mains_Nm_I_CurrAvg"
        Me.Lbl_Mains_Nm_I_CurrAvg.Size = New System.Drawing.Size(127, 23)
        Me.Lbl_Mains_Nm_I_CurrAvg.TabIndex = 11
        Me.Lbl_Mains_Nm_I_CurrAvg.Text = "I avg"
        Me.Lbl_Mains_Nm_I_CurrAvg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_I_CurrAvg
        '
        Me.Lbl_Mains_Val_I_CurrAvg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_I_CurrAvg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_I_CurrAvg.Location = New System.Drawing.Point(269, 25)
        Me.Lbl_Mains_Val_I_CurrAvg.Name = "Lbl_Mains_Val_I_CurrAvg"
        Me.Lbl_Mains_Val_I_CurrAvg.Size = New System.Drawing.Size(127, 24)
        Me.Lbl_Mains_Val_I_CurrAvg.TabIndex = 12
        Me.Lbl_Mains_Val_I_CurrAvg.Text = "0.0 I"
        Me.Lbl_Mains_Val_I_CurrAvg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_FrqAvgCurrAvgVolt
        '
        Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt.BackColor = System.Drawing.Color.LightSlateGray
        Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt.Location = New System.Drawing.Point(19, 322)
        Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt.Name = "Lbl_Mains_Cap_FrqAvgCurrAvgVolt"
        Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt.Size = New System.Drawing.Size(400, 24)
        Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt.TabIndex = 50
        Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt.Text = "Frequency / Average Voltage-Current"
        Me.Lbl_Mains_Cap_FrqAvgCurrAvgVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Cur
        '
        Me.TblLytPnl_Main_Cur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Cur.ColumnCount = 3
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 133.0!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 131.0!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 255.0!))
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_L3, 2, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_L2, 1, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_L1, 0, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_L3, 2, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_L2, 1, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_L1, 0, 0)
        Me.TblLytPnl_Main_Cur.Location = New System.Drawing.Point(19, 252)
        Me.TblLytPnl_Main_Cur.Name = "TblLytPnl_Main_Cur"
        Me.TblLytPnl_Main_Cur.RowCount = 2
        Me.TblLytPnl_Main_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Main_Cur.TabIndex = 47
        '
        'Lbl_Mains_Val_A_L3
        '
        Me.Lbl_Mains_Val_A_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_A_L3.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_A_L3.Name = "Lbl_Mains_Val_A_L3"
        Me.Lbl_Mains_Val_A_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_A_L3.TabIndex = 7
        Me.Lbl_Mains_Val_A_L3.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_L2
        '
        Me.Lbl_Mains_Val_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_A_L2.Location = New System.Drawing.Point(138, 25)
        Me.Lbl_Mains_Val_A_L2.Name = "Lbl_Mains_Val_A_L2"
        Me.Lbl_Mains_Val_A_L2.Size = New System.Drawing.Size(125, 24)
        Me.Lbl_Mains_Val_A_L2.TabIndex = 6
        Me.Lbl_Mains_Val_A_L2.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_L1
        '
        Me.Lbl_Mains_Val_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_A_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_A_L1.Name = "Lbl_Mains_Val_A_L1"
        Me.Lbl_Mains_Val_A_L1.Size = New System.Drawing.Size(127, 24)
        Me.Lbl_Mains_Val_A_L1.TabIndex = 5
        Me.Lbl_Mains_Val_A_L1.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_L3
        '
        Me.Lbl_Mains_Nm_A_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_A_L3.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_A_L3.Name = "Lbl_Mains_Nm_A_L3"
        Me.Lbl_Mains_Nm_A_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_A_L3.TabIndex = 4
        Me.Lbl_Mains_Nm_A_L3.Text = "L3"
        Me.Lbl_Mains_Nm_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_L2
        '
        Me.Lbl_Mains_Nm_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_A_L2.Location = New System.Drawing.Point(138, 1)
        Me.Lbl_Mains_Nm_A_L2.Name = "Lbl_Mains_Nm_A_L2"
        Me.Lbl_Mains_Nm_A_L2.Size = New System.Drawing.Size(125, 23)
        Me.Lbl_Mains_Nm_A_L2.TabIndex = 3
        Me.Lbl_Mains_Nm_A_L2.Text = "L2"
        Me.Lbl_Mains_Nm_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_L1
        '
        Me.Lbl_Mains_Nm_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_A_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_A_L1.Name = "Lbl_Mains_Nm_A_L1"
        Me.Lbl_Mains_Nm_A_L1.Size = New System.Drawing.Size(127, 23)
        Me.Lbl_Mains_Nm_A_L1.TabIndex = 2
        Me.Lbl_Mains_Nm_A_L1.Text = "L1"
        Me.Lbl_Mains_Nm_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Cur
        '
        Me.Lbl_Mains_Cap_Cur.BackColor = System.Drawing.Color.DarkKhaki
        Me.Lbl_Mains_Cap_Cur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Cur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_Cur.Location = New System.Drawing.Point(19, 222)
        Me.Lbl_Mains_Cap_Cur.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Cur.Name = "Lbl_Mains_Cap_Cur"
        Me.Lbl_Mains_Cap_Cur.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_Cur.TabIndex = 48
        Me.Lbl_Mains_Cap_Cur.Text = "Currents"
        Me.Lbl_Mains_Cap_Cur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_P
        '
        Me.TblLytPnl_Main_P.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_P.ColumnCount = 4
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 309.0!))
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_Tot, 3, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_Tot, 3, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_L3, 2, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_L2, 1, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_L1, 0, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_L3, 2, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_L2, 1, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_L1, 0, 0)
        Me.TblLytPnl_Main_P.Location = New System.Drawing.Point(465, 52)
        Me.TblLytPnl_Main_P.Name = "TblLytPnl_Main_P"
        Me.TblLytPnl_Main_P.RowCount = 2
        Me.TblLytPnl_Main_P.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_P.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_P.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Main_P.TabIndex = 41
        '
        'Lbl_Mains_Val_kW_Tot
        '
        Me.Lbl_Mains_Val_kW_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kW_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Mains_Val_kW_Tot.Name = "Lbl_Mains_Val_kW_Tot"
        Me.Lbl_Mains_Val_kW_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kW_Tot.TabIndex = 8
        Me.Lbl_Mains_Val_kW_Tot.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_Tot
        '
        Me.Lbl_Mains_Nm_kW_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kW_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Mains_Nm_kW_Tot.Name = "Lbl_Mains_Nm_kW_Tot"
        Me.Lbl_Mains_Nm_kW_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kW_Tot.TabIndex = 5
        Me.Lbl_Mains_Nm_kW_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kW_L3
        '
        Me.Lbl_Mains_Val_kW_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kW_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kW_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_kW_L3.Name = "Lbl_Mains_Val_kW_L3"
        Me.Lbl_Mains_Val_kW_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kW_L3.TabIndex = 7
        Me.Lbl_Mains_Val_kW_L3.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kW_L2
        '
        Me.Lbl_Mains_Val_kW_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kW_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kW_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val_kW_L2.Name = "Lbl_Mains_Val_kW_L2"
        Me.Lbl_Mains_Val_kW_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kW_L2.TabIndex = 6
        Me.Lbl_Mains_Val_kW_L2.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kW_L1
        '
        Me.Lbl_Mains_Val_kW_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kW_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kW_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kW_L1.Name = "Lbl_Mains_Val_kW_L1"
        Me.Lbl_Mains_Val_kW_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kW_L1.TabIndex = 5
        Me.Lbl_Mains_Val_kW_L1.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_L3
        '
        Me.Lbl_Mains_Nm_kW_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kW_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_kW_L3.Name = "Lbl_Mains_Nm_kW_L3"
        Me.Lbl_Mains_Nm_kW_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kW_L3.TabIndex = 4
        Me.Lbl_Mains_Nm_kW_L3.Text = "L3"
        Me.Lbl_Mains_Nm_kW_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_L2
        '
        Me.Lbl_Mains_Nm_kW_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kW_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_Nm_kW_L2.Name = "Lbl_Mains_Nm_kW_L2"
        Me.Lbl_Mains_Nm_kW_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kW_L2.TabIndex = 3
        Me.Lbl_Mains_Nm_kW_L2.Text = "L2"
        Me.Lbl_Mains_Nm_kW_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_L1
        '
        Me.Lbl_Mains_Nm_kW_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kW_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kW_L1.Name = "Lbl_Mains_Nm_kW_L1"
        Me.Lbl_Mains_Nm_kW_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kW_L1.TabIndex = 2
        Me.Lbl_Mains_Nm_kW_L1.Text = "L1"
        Me.Lbl_Mains_Nm_kW_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Q
        '
        Me.TblLytPnl_Main_Q.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Q.ColumnCount = 4
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 309.0!))
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_Tot, 3, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_Tot, 3, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_L3, 2, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_L2, 1, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_L1, 0, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_L3, 2, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_L2, 1, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_L1, 0, 0)
        Me.TblLytPnl_Main_Q.Location = New System.Drawing.Point(465, 152)
        Me.TblLytPnl_Main_Q.Name = "TblLytPnl_Main_Q"
        Me.TblLytPnl_Main_Q.RowCount = 2
        Me.TblLytPnl_Main_Q.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Q.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Q.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Main_Q.TabIndex = 42
        '
        'Lbl_Mains_Nm_kVAr_Tot
        '
        Me.Lbl_Mains_Nm_kVAr_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVAr_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Mains_Nm_kVAr_Tot.Name = "Lbl_Mains_Nm_kVAr_Tot"
        Me.Lbl_Mains_Nm_kVAr_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVAr_Tot.TabIndex = 5
        Me.Lbl_Mains_Nm_kVAr_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_Tot
        '
        Me.Lbl_Mains_Val_kVAr_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVAr_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Mains_Val_kVAr_Tot.Name = "Lbl_Mains_Val_kVAr_Tot"
        Me.Lbl_Mains_Val_kVAr_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVAr_Tot.TabIndex = 8
        Me.Lbl_Mains_Val_kVAr_Tot.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_L3
        '
        Me.Lbl_Mains_Val_kVAr_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVAr_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_kVAr_L3.Name = "Lbl_Mains_Val_kVAr_L3"
        Me.Lbl_Mains_Val_kVAr_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVAr_L3.TabIndex = 7
        Me.Lbl_Mains_Val_kVAr_L3.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_L2
        '
        Me.Lbl_Mains_Val_kVAr_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVAr_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val_kVAr_L2.Name = "Lbl_Mains_Val_kVAr_L2"
        Me.Lbl_Mains_Val_kVAr_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVAr_L2.TabIndex = 6
        Me.Lbl_Mains_Val_kVAr_L2.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_L1
        '
        Me.Lbl_Mains_Val_kVAr_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVAr_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kVAr_L1.Name = "Lbl_Mains_Val_kVAr_L1"
        Me.Lbl_Mains_Val_kVAr_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVAr_L1.TabIndex = 5
        Me.Lbl_Mains_Val_kVAr_L1.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_L3
        '
        Me.Lbl_Mains_Nm_kVAr_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVAr_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_kVAr_L3.Name = "Lbl_Mains_Nm_kVAr_L3"
        Me.Lbl_Mains_Nm_kVAr_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVAr_L3.TabIndex = 4
        Me.Lbl_Mains_Nm_kVAr_L3.Text = "L3"
        Me.Lbl_Mains_Nm_kVAr_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_L2
        '
        Me.Lbl_Mains_Nm_kVAr_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVAr_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_Nm_kVAr_L2.Name = "Lbl_Mains_Nm_kVAr_L2"
        Me.Lbl_Mains_Nm_kVAr_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVAr_L2.TabIndex = 3
        Me.Lbl_Mains_Nm_kVAr_L2.Text = "L2"
        Me.Lbl_Mains_Nm_kVAr_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_L1
        '
        Me.Lbl_Mains_Nm_kVAr_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVAr_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kVAr_L1.Name = "Lbl_Mains_Nm_kVAr_L1"
        Me.Lbl_Mains_Nm_kVAr_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVAr_L1.TabIndex = 2
        Me.Lbl_Mains_Nm_kVAr_L1.Text = "L1"
        Me.Lbl_Mains_Nm_kVAr_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_S
        '
        Me.TblLytPnl_Main_S.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_S.ColumnCount = 4
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 309.0!))
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_Tot, 3, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_Tot, 3, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_L3, 2, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_L2, 1, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_L1, 0, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_L3, 2, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_L2, 1, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_L1, 0, 0)
        Me.TblLytPnl_Main_S.Location = New System.Drawing.Point(465, 252)
        Me.TblLytPnl_Main_S.Name = "TblLytPnl_Main_S"
        Me.TblLytPnl_Main_S.RowCount = 2
        Me.TblLytPnl_Main_S.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_S.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_S.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Main_S.TabIndex = 39
        '
        'Lbl_Mains_Val_kVA_Tot
        '
        Me.Lbl_Mains_Val_kVA_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVA_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Mains_Val_kVA_Tot.Name = "Lbl_Mains_Val_kVA_Tot"
        Me.Lbl_Mains_Val_kVA_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVA_Tot.TabIndex = 6
        Me.Lbl_Mains_Val_kVA_Tot.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_Tot
        '
        Me.Lbl_Mains_Nm_kVA_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVA_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Mains_Nm_kVA_Tot.Name = "Lbl_Mains_Nm_kVA_Tot"
        Me.Lbl_Mains_Nm_kVA_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVA_Tot.TabIndex = 7
        Me.Lbl_Mains_Nm_kVA_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_L3
        '
        Me.Lbl_Mains_Val_kVA_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVA_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_kVA_L3.Name = "Lbl_Mains_Val_kVA_L3"
        Me.Lbl_Mains_Val_kVA_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVA_L3.TabIndex = 7
        Me.Lbl_Mains_Val_kVA_L3.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_L2
        '
        Me.Lbl_Mains_Val_kVA_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVA_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val_kVA_L2.Name = "Lbl_Mains_Val_kVA_L2"
        Me.Lbl_Mains_Val_kVA_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVA_L2.TabIndex = 6
        Me.Lbl_Mains_Val_kVA_L2.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_L1
        '
        Me.Lbl_Mains_Val_kVA_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVA_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kVA_L1.Name = "Lbl_Mains_Val_kVA_L1"
        Me.Lbl_Mains_Val_kVA_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVA_L1.TabIndex = 5
        Me.Lbl_Mains_Val_kVA_L1.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_L3
        '
        Me.Lbl_Mains_Nm_kVA_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVA_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_kVA_L3.Name = "Lbl_Mains_Nm_kVA_L3"
        Me.Lbl_Mains_Nm_kVA_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVA_L3.TabIndex = 4
        Me.Lbl_Mains_Nm_kVA_L3.Text = "L3"
        Me.Lbl_Mains_Nm_kVA_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_L2
        '
        Me.Lbl_Mains_Nm_kVA_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVA_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_Nm_kVA_L2.Name = "Lbl_Mains_Nm_kVA_L2"
        Me.Lbl_Mains_Nm_kVA_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVA_L2.TabIndex = 3
        Me.Lbl_Mains_Nm_kVA_L2.Text = "L2"
        Me.Lbl_Mains_Nm_kVA_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_L1
        '
        Me.Lbl_Mains_Nm_kVA_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
    End Sub

End Class
End Namespace
