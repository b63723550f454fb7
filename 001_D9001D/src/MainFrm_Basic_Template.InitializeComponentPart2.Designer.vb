Namespace D9001D
Partial Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        '
        'TrVw_MainConfig
        '
        Me.TrVw_MainConfig.Size = New System.Drawing.Size(182, 449)
        Me.TrVw_MainConfig.TabIndex = 2
        '
        'Pnl_MainConfig
        '
        Me.Pnl_MainConfig.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToFile)
        Me.Pnl_MainConfig.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_MainConfig.Location = New System.Drawing.Point(3, 452)
        Me.Pnl_MainConfig.Name = "Pnl_MainConfig"
        Me.Pnl_MainConfig.Size = New System.Drawing.Size(182, 180)
        Me.Pnl_MainConfig.TabIndex = 1
        '
        'Btn_WrToDev
        '
        Me.Btn_WrToDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToDev.Enabled = False
        Me.Btn_WrToDev.Location = New System.Drawing.Point(23, 96)
        Me.Btn_WrToDev.Name = "Btn_WrToDev"
        Me.Btn_WrToDev.Size = New System.Drawing.Size(138, 28)
        Me.Btn_WrToDev.TabIndex = 2
        Me.Btn_WrToDev.Text = "Write To Device"
        Me.Btn_WrToDev.UseVisualStyleBackColor = True
        '
        'Btn_RdFrmDev
        '
        Me.Btn_RdFrmDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmDev.Enabled = False
        Me.Btn_RdFrmDev.Location = New System.Drawing.Point(22, 16)
        Me.Btn_RdFrmDev.Name = "Btn_RdFrmDev"
        Me.Btn_RdFrmDev.Size = New System.Drawing.Size(138, 28)
        Me.Btn_RdFrmDev.TabIndex = 0
        Me.Btn_RdFrmDev.Text = "Read From Device"
        Me.Btn_RdFrmDev.UseVisualStyleBackColor = True
        '
        'Btn_RdFrmFile
        '
        Me.Btn_RdFrmFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmFile.Location = New System.Drawing.Point(22, 56)
        Me.Btn_RdFrmFile.Name = "Btn_RdFrmFile"
        Me.Btn_RdFrmFile.Size = New System.Drawing.Size(138, 28)
        Me.Btn_RdFrmFile.TabIndex = 1
        Me.Btn_RdFrmFile.Text = "Read From File"
        Me.Btn_RdFrmFile.UseVisualStyleBackColor = True
        '
        'Btn_WrToFile
        '
        Me.Btn_WrToFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToFile.Enabled = False
        Me.Btn_WrToFile.Location = New System.Drawing.Point(23, 136)
        Me.Btn_WrToFile.Name = "Btn_WrToFile"
        Me.Btn_WrToFile.Size = New System.Drawing.Size(138, 28)
        Me.Btn_WrToFile.TabIndex = 3
        Me.Btn_WrToFile.Text = "Write To File"
        Me.Btn_WrToFile.UseVisualStyleBackColor = True
        '
        'TbCntrl_AllViewScd
        '
        Me.TbCntrl_AllViewScd.Controls.Add(Me.TbPg_General)
        Me.TbCntrl_AllViewScd.Controls.Add(Me.TbPg_MainsScd)
        Me.TbCntrl_AllViewScd.Controls.Add(Me.TbPg_GenScd)
        Me.TbCntrl_AllViewScd.Controls.Add(Me.TbPg_EngineScd)
        Me.TbCntrl_AllViewScd.Controls.Add(Me.TbPg_DigINScd)
        Me.TbCntrl_AllViewScd.Controls.Add(Me.TbPg_DigOUTScd)
        Me.TbCntrl_AllViewScd.Controls.Add(Me.TbPg_AnINScd)
        Me.TbCntrl_AllViewScd.Controls.Add(Me.TbPg_HarmScd)
        Me.TbCntrl_AllViewScd.Controls.Add(Me.TbPg_AlarmScd)
        Me.TbCntrl_AllViewScd.Location = New System.Drawing.Point(0, 0)
        Me.TbCntrl_AllViewScd.Name = "TbCntrl_AllViewScd"
        Me.TbCntrl_AllViewScd.SelectedIndex = 0
        Me.TbCntrl_AllViewScd.Size = New System.Drawing.Size(916, 661)
        Me.TbCntrl_AllViewScd.TabIndex = 0
        '
        'TbPg_General
        '
        Me.TbPg_General.BackColor = System.Drawing.Color.Transparent
        Me.TbPg_General.Controls.Add(Me.GrpBx_Gnrl_KeyBrd)
        Me.TbPg_General.Controls.Add(Me.PctrBx_Lcd)
        Me.TbPg_General.Controls.Add(Me.GrpBx_Gnrl_Mains)
        Me.TbPg_General.Controls.Add(Me.ShapeContainer1)
        Me.TbPg_General.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_General.Name = "TbPg_General"
        Me.TbPg_General.Size = New System.Drawing.Size(908, 635)
        Me.TbPg_General.TabIndex = 12
        Me.TbPg_General.Text = "General"
        '
        'GrpBx_Gnrl_KeyBrd
        '
        Me.GrpBx_Gnrl_KeyBrd.BackColor = System.Drawing.Color.Transparent
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Stop)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Lbl_PnlBtn_Stop)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Lbl_PnlBtn_Gens)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Lbl_PnlBtn_Mains)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Lbl_PnlBtn_Auto)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Lbl_PnlBtn_Run)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Lbl_PnlBtn_Test)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.PctrBx_SnglLine)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_MC)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_GC)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Up)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Down)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Auto)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Test)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Run)
        Me.GrpBx_Gnrl_KeyBrd.Enabled = False
        Me.GrpBx_Gnrl_KeyBrd.Location = New System.Drawing.Point(325, 20)
        Me.GrpBx_Gnrl_KeyBrd.Name = "GrpBx_Gnrl_KeyBrd"
        Me.GrpBx_Gnrl_KeyBrd.Size = New System.Drawing.Size(450, 169)
        Me.GrpBx_Gnrl_KeyBrd.TabIndex = 10
        Me.GrpBx_Gnrl_KeyBrd.TabStop = False
        '
        'Btn_Pnl_Stop
        '
        Me.Btn_Pnl_Stop.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Stop.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Stop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Stop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Stop.Location = New System.Drawing.Point(304, 95)
        Me.Btn_Pnl_Stop.Name = "Btn_Pnl_Stop"
        Me.Btn_Pnl_Stop.Size = New System.Drawing.Size(50, 50)
        Me.Btn_Pnl_Stop.TabIndex = 6
        Me.Btn_Pnl_Stop.Text = "0"
        Me.Btn_Pnl_Stop.UseVisualStyleBackColor = True
        '
        'Lbl_PnlBtn_Stop
        '
        Me.Lbl_PnlBtn_Stop.AutoSize = True
        Me.Lbl_PnlBtn_Stop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PnlBtn_Stop.Location = New System.Drawing.Point(310, 150)
        Me.Lbl_PnlBtn_Stop.Name = "Lbl_PnlBtn_Stop"
        Me.Lbl_PnlBtn_Stop.Size = New System.Drawing.Size(40, 13)
        Me.Lbl_PnlBtn_Stop.TabIndex = 16
        Me.Lbl_PnlBtn_Stop.Text = "STOP"
        '
        'Lbl_PnlBtn_Gens
        '
        Me.Lbl_PnlBtn_Gens.AutoSize = True
        Me.Lbl_PnlBtn_Gens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PnlBtn_Gens.Location = New System.Drawing.Point(369, 69)
        Me.Lbl_PnlBtn_Gens.Name = "Lbl_PnlBtn_Gens"
        Me.Lbl_PnlBtn_Gens.Size = New System.Drawing.Size(57, 13)
        Me.Lbl_PnlBtn_Gens.TabIndex = 18
        Me.Lbl_PnlBtn_Gens.Text = "GENSET"
        '
        'Lbl_PnlBtn_Mains
        '
        Me.Lbl_PnlBtn_Mains.AutoSize = True
        Me.Lbl_PnlBtn_Mains.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PnlBtn_Mains.Location = New System.Drawing.Point(185, 68)
        Me.Lbl_PnlBtn_Mains.Name = "Lbl_PnlBtn_Mains"
        Me.Lbl_PnlBtn_Mains.Size = New System.Drawing.Size(46, 13)
        Me.Lbl_PnlBtn_Mains.TabIndex = 17
        Me.Lbl_PnlBtn_Mains.Text = "MAINS"
        '
        'Lbl_PnlBtn_Auto
        '
        Me.Lbl_PnlBtn_Auto.AutoSize = True
        Me.Lbl_PnlBtn_Auto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PnlBtn_Auto.Location = New System.Drawing.Point(364, 150)
        Me.Lbl_PnlBtn_Auto.Name = "Lbl_PnlBtn_Auto"
        Me.Lbl_PnlBtn_Auto.Size = New System.Drawing.Size(41, 13)
        Me.Lbl_PnlBtn_Auto.TabIndex = 15
        Me.Lbl_PnlBtn_Auto.Text = "AUTO"
        '
        'Lbl_PnlBtn_Run
        '
        Me.Lbl_PnlBtn_Run.AutoSize = True
        Me.Lbl_PnlBtn_Run.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PnlBtn_Run.Location = New System.Drawing.Point(257, 150)
        Me.Lbl_PnlBtn_Run.Name = "Lbl_PnlBtn_Run"
        Me.Lbl_PnlBtn_Run.Size = New System.Drawing.Size(34, 13)
        Me.Lbl_PnlBtn_Run.TabIndex = 13
        Me.Lbl_PnlBtn_Run.Text = "RUN"
        '
        'Lbl_PnlBtn_Test
        '
        Me.Lbl_PnlBtn_Test.AutoSize = True
        Me.Lbl_PnlBtn_Test.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_PnlBtn_Test.Location = New System.Drawing.Point(199, 150)
        Me.Lbl_PnlBtn_Test.Name = "Lbl_PnlBtn_Test"
        Me.Lbl_PnlBtn_Test.Size = New System.Drawing.Size(39, 13)
        Me.Lbl_PnlBtn_Test.TabIndex = 12
        Me.Lbl_PnlBtn_Test.Text = "TEST"
        '
        'PctrBx_SnglLine
        '
        Me.PctrBx_SnglLine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctrBx_SnglLine.Location = New System.Drawing.Point(244, 17)
        Me.PctrBx_SnglLine.Name = "PctrBx_SnglLine"
        Me.PctrBx_SnglLine.Size = New System.Drawing.Size(112, 60)
        Me.PctrBx_SnglLine.TabIndex = 11
        Me.PctrBx_SnglLine.TabStop = False
        '
        'Btn_Pnl_MC
        '
        Me.Btn_Pnl_MC.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_MC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_MC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_MC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_MC.Location = New System.Drawing.Point(188, 24)
        Me.Btn_Pnl_MC.Name = "Btn_Pnl_MC"
        Me.Btn_Pnl_MC.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_MC.TabIndex = 8
        Me.Btn_Pnl_MC.Text = "MC"
        Me.Btn_Pnl_MC.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_GC
        '
        Me.Btn_Pnl_GC.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_GC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_GC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_GC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_GC.Location = New System.Drawing.Point(375, 24)
        Me.Btn_Pnl_GC.Name = "Btn_Pnl_GC"
        Me.Btn_Pnl_GC.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_GC.TabIndex = 9
        Me.Btn_Pnl_GC.Text = "GC"
        Me.Btn_Pnl_GC.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Up
        '
        Me.Btn_Pnl_Up.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Up.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Up.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Up.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Up.Location = New System.Drawing.Point(48, 32)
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
        Me.Btn_Pnl_Down.Location = New System.Drawing.Point(48, 106)
        Me.Btn_Pnl_Down.Name = "Btn_Pnl_Down"
        Me.Btn_Pnl_Down.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Down.TabIndex = 1
        Me.Btn_Pnl_Down.Text = "˅"
        Me.Btn_Pnl_Down.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Auto
        '
        Me.Btn_Pnl_Auto.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Auto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Auto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Auto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Auto.Location = New System.Drawing.Point(359, 95)
        Me.Btn_Pnl_Auto.Name = "Btn_Pnl_Auto"
        Me.Btn_Pnl_Auto.Size = New System.Drawing.Size(50, 50)
        Me.Btn_Pnl_Auto.TabIndex = 7
        Me.Btn_Pnl_Auto.Text = "Aut"
        Me.Btn_Pnl_Auto.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Test
        '
        Me.Btn_Pnl_Test.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Test.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Test.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Test.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Test.Location = New System.Drawing.Point(194, 95)
        Me.Btn_Pnl_Test.Name = "Btn_Pnl_Test"
        Me.Btn_Pnl_Test.Size = New System.Drawing.Size(50, 50)
        Me.Btn_Pnl_Test.TabIndex = 5
        Me.Btn_Pnl_Test.Text = "T"
        Me.Btn_Pnl_Test.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Run
        '
        Me.Btn_Pnl_Run.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Run.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Run.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Run.Location = New System.Drawing.Point(249, 95)
        Me.Btn_Pnl_Run.Name = "Btn_Pnl_Run"
        Me.Btn_Pnl_Run.Size = New System.Drawing.Size(50, 50)
        Me.Btn_Pnl_Run.TabIndex = 4
        Me.Btn_Pnl_Run.Text = "I"
        Me.Btn_Pnl_Run.UseVisualStyleBackColor = True
        '
        'PctrBx_Lcd
        '
        Me.PctrBx_Lcd.BackColor = System.Drawing.Color.Gainsboro
        Me.PctrBx_Lcd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PctrBx_Lcd.Location = New System.Drawing.Point(33, 39)
        Me.PctrBx_Lcd.Name = "PctrBx_Lcd"
        Me.PctrBx_Lcd.Size = New System.Drawing.Size(256, 128)
        Me.PctrBx_Lcd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctrBx_Lcd.TabIndex = 11
        Me.PctrBx_Lcd.TabStop = False
        '
        'GrpBx_Gnrl_Mains
        '
        Me.GrpBx_Gnrl_Mains.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.TableLayoutPanel4)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.TableLayoutPanel3)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.TableLayoutPanel1)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.Lbl_Gnrl_Alrms)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.Lbl_Gnrl_Alarm_Val)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.PctrBx_AlrmIcn)
        Me.GrpBx_Gnrl_Mains.Location = New System.Drawing.Point(15, 197)
        Me.GrpBx_Gnrl_Mains.Name = "GrpBx_Gnrl_Mains"
        Me.GrpBx_Gnrl_Mains.Size = New System.Drawing.Size(760, 270)
        Me.GrpBx_Gnrl_Mains.TabIndex = 0
        Me.GrpBx_Gnrl_Mains.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_BatV, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_V_BatV, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_EngSpd, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_Rpm_EngSpd, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Gnrl_Engn, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_OilPrsBar, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.PctrBx_EngIcn, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_DaySrv3, 1, 14)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_Bar_OilPrs, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_EngTempC, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_DaySrv3, 0, 14)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_HrsSrv3, 1, 13)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_C_EngTemp, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlGens_Val_TotkWh, 1, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_HrsSrv3, 0, 13)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_OilTempC, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_DaySrv2, 1, 12)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_C_OilTemp, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_DaySrv2, 0, 12)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_HrsSrv2, 1, 11)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_FlLvl, 0, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_DaySrv1, 1, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_HrsSrv2, 0, 11)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlGens_Nm_TotkWh, 0, 8)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_HrsSrv1, 1, 9)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_Prc_FlLvl, 1, 6)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_DaySrv1, 0, 10)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_RunHrs, 0, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Val_RunHrs, 1, 7)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_GnrlEng_Cap_HrsSrv1, 0, 9)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(330, 15)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 15
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.2!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(250, 250)
        Me.TableLayoutPanel4.TabIndex = 72
        '
        'Lbl_GnrlEng_Cap_BatV
        '
        Me.Lbl_GnrlEng_Cap_BatV.AutoSize = True
        Me.Lbl_GnrlEng_Cap_BatV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_BatV.Location = New System.Drawing.Point(3, 32)
        Me.Lbl_GnrlEng_Cap_BatV.Name = "Lbl_GnrlEng_Cap_BatV"
        Me.Lbl_GnrlEng_Cap_BatV.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_BatV.TabIndex = 1
        Me.Lbl_GnrlEng_Cap_BatV.Text = "Battery Voltage:"
        Me.Lbl_GnrlEng_Cap_BatV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Val_V_BatV
        '
        Me.Lbl_GnrlEng_Val_V_BatV.AutoSize = True
        Me.Lbl_GnrlEng_Val_V_BatV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_V_BatV.Location = New System.Drawing.Point(153, 32)
        Me.Lbl_GnrlEng_Val_V_BatV.Name = "Lbl_GnrlEng_Val_V_BatV"
        Me.Lbl_GnrlEng_Val_V_BatV.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_V_BatV.TabIndex = 4
        Me.Lbl_GnrlEng_Val_V_BatV.Text = "---- Vdc"
        Me.Lbl_GnrlEng_Val_V_BatV.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Cap_EngSpd
        '
        Me.Lbl_GnrlEng_Cap_EngSpd.AutoSize = True
        Me.Lbl_GnrlEng_Cap_EngSpd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_EngSpd.Location = New System.Drawing.Point(3, 47)
        Me.Lbl_GnrlEng_Cap_EngSpd.Name = "Lbl_GnrlEng_Cap_EngSpd"
        Me.Lbl_GnrlEng_Cap_EngSpd.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_EngSpd.TabIndex = 3
        Me.Lbl_GnrlEng_Cap_EngSpd.Text = "Engine Speed:"
        Me.Lbl_GnrlEng_Cap_EngSpd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Val_Rpm_EngSpd
        '
        Me.Lbl_GnrlEng_Val_Rpm_EngSpd.AutoSize = True
        Me.Lbl_GnrlEng_Val_Rpm_EngSpd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_Rpm_EngSpd.Location = New System.Drawing.Point(153, 47)
        Me.Lbl_GnrlEng_Val_Rpm_EngSpd.Name = "Lbl_GnrlEng_Val_Rpm_EngSpd"
        Me.Lbl_GnrlEng_Val_Rpm_EngSpd.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_Rpm_EngSpd.TabIndex = 6
        Me.Lbl_GnrlEng_Val_Rpm_EngSpd.Text = "---- Rpm"
        Me.Lbl_GnrlEng_Val_Rpm_EngSpd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_Engn
        '
        Me.Lbl_Gnrl_Engn.AutoSize = True
        Me.Lbl_Gnrl_Engn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Engn.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Gnrl_Engn.Name = "Lbl_Gnrl_Engn"
        Me.Lbl_Gnrl_Engn.Size = New System.Drawing.Size(144, 32)
        Me.Lbl_Gnrl_Engn.TabIndex = 69
        Me.Lbl_Gnrl_Engn.Text = "Engine"
        Me.Lbl_Gnrl_Engn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Cap_OilPrsBar
        '
        Me.Lbl_GnrlEng_Cap_OilPrsBar.AutoSize = True
        Me.Lbl_GnrlEng_Cap_OilPrsBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_OilPrsBar.Location = New System.Drawing.Point(3, 62)
        Me.Lbl_GnrlEng_Cap_OilPrsBar.Name = "Lbl_GnrlEng_Cap_OilPrsBar"
        Me.Lbl_GnrlEng_Cap_OilPrsBar.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_OilPrsBar.TabIndex = 8
        Me.Lbl_GnrlEng_Cap_OilPrsBar.Text = "Oil Pressure:"
        Me.Lbl_GnrlEng_Cap_OilPrsBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PctrBx_EngIcn
        '
        Me.PctrBx_EngIcn.BackgroundImage = My.Resources.Resources.Engine
        Me.PctrBx_EngIcn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctrBx_EngIcn.Location = New System.Drawing.Point(153, 3)
        Me.PctrBx_EngIcn.Name = "PctrBx_EngIcn"
        Me.PctrBx_EngIcn.Size = New System.Drawing.Size(50, 25)
        Me.PctrBx_EngIcn.TabIndex = 35
        Me.PctrBx_EngIcn.TabStop = False
        '
        'Lbl_GnrlEng_Val_DaySrv3
        '
        Me.Lbl_GnrlEng_Val_DaySrv3.AutoSize = True
        Me.Lbl_GnrlEng_Val_DaySrv3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_DaySrv3.Location = New System.Drawing.Point(153, 227)
        Me.Lbl_GnrlEng_Val_DaySrv3.Name = "Lbl_GnrlEng_Val_DaySrv3"
        Me.Lbl_GnrlEng_Val_DaySrv3.Size = New System.Drawing.Size(94, 23)
        Me.Lbl_GnrlEng_Val_DaySrv3.TabIndex = 40
        Me.Lbl_GnrlEng_Val_DaySrv3.Text = "---- day"
        Me.Lbl_GnrlEng_Val_DaySrv3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Val_Bar_OilPrs
        '
        Me.Lbl_GnrlEng_Val_Bar_OilPrs.AutoSize = True
        Me.Lbl_GnrlEng_Val_Bar_OilPrs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_Bar_OilPrs.Location = New System.Drawing.Point(153, 62)
        Me.Lbl_GnrlEng_Val_Bar_OilPrs.Name = "Lbl_GnrlEng_Val_Bar_OilPrs"
        Me.Lbl_GnrlEng_Val_Bar_OilPrs.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_Bar_OilPrs.TabIndex = 11
        Me.Lbl_GnrlEng_Val_Bar_OilPrs.Text = "---- Bar / ---- Psi"
        Me.Lbl_GnrlEng_Val_Bar_OilPrs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Cap_EngTempC
        '
        Me.Lbl_GnrlEng_Cap_EngTempC.AutoSize = True
        Me.Lbl_GnrlEng_Cap_EngTempC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_EngTempC.Location = New System.Drawing.Point(3, 77)
        Me.Lbl_GnrlEng_Cap_EngTempC.Name = "Lbl_GnrlEng_Cap_EngTempC"
        Me.Lbl_GnrlEng_Cap_EngTempC.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_EngTempC.TabIndex = 7
        Me.Lbl_GnrlEng_Cap_EngTempC.Text = "Engine Temp:"
        Me.Lbl_GnrlEng_Cap_EngTempC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Cap_DaySrv3
        '
        Me.Lbl_GnrlEng_Cap_DaySrv3.AutoSize = True
        Me.Lbl_GnrlEng_Cap_DaySrv3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_DaySrv3.Location = New System.Drawing.Point(3, 227)
        Me.Lbl_GnrlEng_Cap_DaySrv3.Name = "Lbl_GnrlEng_Cap_DaySrv3"
        Me.Lbl_GnrlEng_Cap_DaySrv3.Size = New System.Drawing.Size(144, 23)
        Me.Lbl_GnrlEng_Cap_DaySrv3.TabIndex = 38
        Me.Lbl_GnrlEng_Cap_DaySrv3.Text = "Day to Eng Srv3:"
        Me.Lbl_GnrlEng_Cap_DaySrv3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Val_HrsSrv3
        '
        Me.Lbl_GnrlEng_Val_HrsSrv3.AutoSize = True
        Me.Lbl_GnrlEng_Val_HrsSrv3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_HrsSrv3.Location = New System.Drawing.Point(153, 212)
        Me.Lbl_GnrlEng_Val_HrsSrv3.Name = "Lbl_GnrlEng_Val_HrsSrv3"
        Me.Lbl_GnrlEng_Val_HrsSrv3.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_HrsSrv3.TabIndex = 39
        Me.Lbl_GnrlEng_Val_HrsSrv3.Text = "---- hour"
        Me.Lbl_GnrlEng_Val_HrsSrv3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Val_C_EngTemp
        '
        Me.Lbl_GnrlEng_Val_C_EngTemp.AutoSize = True
        Me.Lbl_GnrlEng_Val_C_EngTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_C_EngTemp.Location = New System.Drawing.Point(153, 77)
        Me.Lbl_GnrlEng_Val_C_EngTemp.Name = "Lbl_GnrlEng_Val_C_EngTemp"
        Me.Lbl_GnrlEng_Val_C_EngTemp.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_C_EngTemp.TabIndex = 10
        Me.Lbl_GnrlEng_Val_C_EngTemp.Text = "---- °C / ---- °F"
        Me.Lbl_GnrlEng_Val_C_EngTemp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlGens_Val_TotkWh
        '
        Me.Lbl_GnrlGens_Val_TotkWh.AutoSize = True
        Me.Lbl_GnrlGens_Val_TotkWh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Val_TotkWh.Location = New System.Drawing.Point(153, 137)
        Me.Lbl_GnrlGens_Val_TotkWh.Name = "Lbl_GnrlGens_Val_TotkWh"
        Me.Lbl_GnrlGens_Val_TotkWh.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlGens_Val_TotkWh.TabIndex = 66
        Me.Lbl_GnrlGens_Val_TotkWh.Text = "---- kWh"
        Me.Lbl_GnrlGens_Val_TotkWh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Cap_HrsSrv3
        '
        Me.Lbl_GnrlEng_Cap_HrsSrv3.AutoSize = True
        Me.Lbl_GnrlEng_Cap_HrsSrv3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_HrsSrv3.Location = New System.Drawing.Point(3, 212)
        Me.Lbl_GnrlEng_Cap_HrsSrv3.Name = "Lbl_GnrlEng_Cap_HrsSrv3"
        Me.Lbl_GnrlEng_Cap_HrsSrv3.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_HrsSrv3.TabIndex = 37
        Me.Lbl_GnrlEng_Cap_HrsSrv3.Text = "Hrs to Eng Srv3:"
        Me.Lbl_GnrlEng_Cap_HrsSrv3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Cap_OilTempC
        '
        Me.Lbl_GnrlEng_Cap_OilTempC.AutoSize = True
        Me.Lbl_GnrlEng_Cap_OilTempC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_OilTempC.Location = New System.Drawing.Point(3, 92)
        Me.Lbl_GnrlEng_Cap_OilTempC.Name = "Lbl_GnrlEng_Cap_OilTempC"
        Me.Lbl_GnrlEng_Cap_OilTempC.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_OilTempC.TabIndex = 9
        Me.Lbl_GnrlEng_Cap_OilTempC.Text = "Oil Temp:"
        Me.Lbl_GnrlEng_Cap_OilTempC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Val_DaySrv2
        '
        Me.Lbl_GnrlEng_Val_DaySrv2.AutoSize = True
        Me.Lbl_GnrlEng_Val_DaySrv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_DaySrv2.Location = New System.Drawing.Point(153, 197)
        Me.Lbl_GnrlEng_Val_DaySrv2.Name = "Lbl_GnrlEng_Val_DaySrv2"
        Me.Lbl_GnrlEng_Val_DaySrv2.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_DaySrv2.TabIndex = 36
        Me.Lbl_GnrlEng_Val_DaySrv2.Text = "---- day"
        Me.Lbl_GnrlEng_Val_DaySrv2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Val_C_OilTemp
        '
        Me.Lbl_GnrlEng_Val_C_OilTemp.AutoSize = True
        Me.Lbl_GnrlEng_Val_C_OilTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_C_OilTemp.Location = New System.Drawing.Point(153, 92)
        Me.Lbl_GnrlEng_Val_C_OilTemp.Name = "Lbl_GnrlEng_Val_C_OilTemp"
        Me.Lbl_GnrlEng_Val_C_OilTemp.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_C_OilTemp.TabIndex = 12
        Me.Lbl_GnrlEng_Val_C_OilTemp.Text = "---- °C / ---- °F"
        Me.Lbl_GnrlEng_Val_C_OilTemp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Cap_DaySrv2
        '
        Me.Lbl_GnrlEng_Cap_DaySrv2.AutoSize = True
        Me.Lbl_GnrlEng_Cap_DaySrv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_DaySrv2.Location = New System.Drawing.Point(3, 197)
        Me.Lbl_GnrlEng_Cap_DaySrv2.Name = "Lbl_GnrlEng_Cap_DaySrv2"
        Me.Lbl_GnrlEng_Cap_DaySrv2.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_DaySrv2.TabIndex = 31
        Me.Lbl_GnrlEng_Cap_DaySrv2.Text = "Day to Eng Srv2:"
        Me.Lbl_GnrlEng_Cap_DaySrv2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Val_HrsSrv2
        '
        Me.Lbl_GnrlEng_Val_HrsSrv2.AutoSize = True
        Me.Lbl_GnrlEng_Val_HrsSrv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_HrsSrv2.Location = New System.Drawing.Point(153, 182)
        Me.Lbl_GnrlEng_Val_HrsSrv2.Name = "Lbl_GnrlEng_Val_HrsSrv2"
        Me.Lbl_GnrlEng_Val_HrsSrv2.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_HrsSrv2.TabIndex = 35
        Me.Lbl_GnrlEng_Val_HrsSrv2.Text = "---- hour"
        Me.Lbl_GnrlEng_Val_HrsSrv2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Cap_FlLvl
        '
        Me.Lbl_GnrlEng_Cap_FlLvl.AutoSize = True
        Me.Lbl_GnrlEng_Cap_FlLvl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_FlLvl.Location = New System.Drawing.Point(3, 107)
        Me.Lbl_GnrlEng_Cap_FlLvl.Name = "Lbl_GnrlEng_Cap_FlLvl"
        Me.Lbl_GnrlEng_Cap_FlLvl.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_FlLvl.TabIndex = 13
        Me.Lbl_GnrlEng_Cap_FlLvl.Text = "Fuel Level:"
        Me.Lbl_GnrlEng_Cap_FlLvl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Val_DaySrv1
        '
        Me.Lbl_GnrlEng_Val_DaySrv1.AutoSize = True
        Me.Lbl_GnrlEng_Val_DaySrv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_DaySrv1.Location = New System.Drawing.Point(153, 167)
        Me.Lbl_GnrlEng_Val_DaySrv1.Name = "Lbl_GnrlEng_Val_DaySrv1"
        Me.Lbl_GnrlEng_Val_DaySrv1.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_DaySrv1.TabIndex = 34
        Me.Lbl_GnrlEng_Val_DaySrv1.Text = "---- day"
        Me.Lbl_GnrlEng_Val_DaySrv1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Cap_HrsSrv2
        '
        Me.Lbl_GnrlEng_Cap_HrsSrv2.AutoSize = True
        Me.Lbl_GnrlEng_Cap_HrsSrv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_HrsSrv2.Location = New System.Drawing.Point(3, 182)
        Me.Lbl_GnrlEng_Cap_HrsSrv2.Name = "Lbl_GnrlEng_Cap_HrsSrv2"
        Me.Lbl_GnrlEng_Cap_HrsSrv2.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_HrsSrv2.TabIndex = 30
        Me.Lbl_GnrlEng_Cap_HrsSrv2.Text = "Hrs to Eng Srv2:"
        Me.Lbl_GnrlEng_Cap_HrsSrv2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlGens_Nm_TotkWh
        '
        Me.Lbl_GnrlGens_Nm_TotkWh.AutoSize = True
        Me.Lbl_GnrlGens_Nm_TotkWh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlGens_Nm_TotkWh.Location = New System.Drawing.Point(3, 137)
        Me.Lbl_GnrlGens_Nm_TotkWh.Name = "Lbl_GnrlGens_Nm_TotkWh"
        Me.Lbl_GnrlGens_Nm_TotkWh.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlGens_Nm_TotkWh.TabIndex = 65
        Me.Lbl_GnrlGens_Nm_TotkWh.Text = "Total kWh:"
        Me.Lbl_GnrlGens_Nm_TotkWh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Val_HrsSrv1
        '
        Me.Lbl_GnrlEng_Val_HrsSrv1.AutoSize = True
        Me.Lbl_GnrlEng_Val_HrsSrv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_HrsSrv1.Location = New System.Drawing.Point(153, 152)
        Me.Lbl_GnrlEng_Val_HrsSrv1.Name = "Lbl_GnrlEng_Val_HrsSrv1"
        Me.Lbl_GnrlEng_Val_HrsSrv1.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_HrsSrv1.TabIndex = 33
        Me.Lbl_GnrlEng_Val_HrsSrv1.Text = "---- hour"
        Me.Lbl_GnrlEng_Val_HrsSrv1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Val_Prc_FlLvl
        '
        Me.Lbl_GnrlEng_Val_Prc_FlLvl.AutoSize = True
        Me.Lbl_GnrlEng_Val_Prc_FlLvl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_Prc_FlLvl.Location = New System.Drawing.Point(153, 107)
        Me.Lbl_GnrlEng_Val_Prc_FlLvl.Name = "Lbl_GnrlEng_Val_Prc_FlLvl"
        Me.Lbl_GnrlEng_Val_Prc_FlLvl.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_Prc_FlLvl.TabIndex = 20
        Me.Lbl_GnrlEng_Val_Prc_FlLvl.Text = "---- %"
        Me.Lbl_GnrlEng_Val_Prc_FlLvl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Cap_DaySrv1
        '
        Me.Lbl_GnrlEng_Cap_DaySrv1.AutoSize = True
        Me.Lbl_GnrlEng_Cap_DaySrv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_DaySrv1.Location = New System.Drawing.Point(3, 167)
        Me.Lbl_GnrlEng_Cap_DaySrv1.Name = "Lbl_GnrlEng_Cap_DaySrv1"
        Me.Lbl_GnrlEng_Cap_DaySrv1.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_DaySrv1.TabIndex = 29
        Me.Lbl_GnrlEng_Cap_DaySrv1.Text = "Day to Eng Srv1:"
        Me.Lbl_GnrlEng_Cap_DaySrv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Cap_RunHrs
        '
        Me.Lbl_GnrlEng_Cap_RunHrs.AutoSize = True
        Me.Lbl_GnrlEng_Cap_RunHrs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_RunHrs.Location = New System.Drawing.Point(3, 122)
        Me.Lbl_GnrlEng_Cap_RunHrs.Name = "Lbl_GnrlEng_Cap_RunHrs"
        Me.Lbl_GnrlEng_Cap_RunHrs.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_RunHrs.TabIndex = 27
        Me.Lbl_GnrlEng_Cap_RunHrs.Text = "Run Hours:"
        Me.Lbl_GnrlEng_Cap_RunHrs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlEng_Val_RunHrs
        '
        Me.Lbl_GnrlEng_Val_RunHrs.AutoSize = True
        Me.Lbl_GnrlEng_Val_RunHrs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Val_RunHrs.Location = New System.Drawing.Point(153, 122)
        Me.Lbl_GnrlEng_Val_RunHrs.Name = "Lbl_GnrlEng_Val_RunHrs"
        Me.Lbl_GnrlEng_Val_RunHrs.Size = New System.Drawing.Size(94, 15)
        Me.Lbl_GnrlEng_Val_RunHrs.TabIndex = 32
        Me.Lbl_GnrlEng_Val_RunHrs.Text = "---- hour"
        Me.Lbl_GnrlEng_Val_RunHrs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlEng_Cap_HrsSrv1
        '
        Me.Lbl_GnrlEng_Cap_HrsSrv1.AutoSize = True
        Me.Lbl_GnrlEng_Cap_HrsSrv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlEng_Cap_HrsSrv1.Location = New System.Drawing.Point(3, 152)
        Me.Lbl_GnrlEng_Cap_HrsSrv1.Name = "Lbl_GnrlEng_Cap_HrsSrv1"
        Me.Lbl_GnrlEng_Cap_HrsSrv1.Size = New System.Drawing.Size(144, 15)
        Me.Lbl_GnrlEng_Cap_HrsSrv1.TabIndex = 28
        Me.Lbl_GnrlEng_Cap_HrsSrv1.Text = "Hrs to Eng Srv1:"
        Me.Lbl_GnrlEng_Cap_HrsSrv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_V_L1N, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_V_L1N, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_V_L2N, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_V_L2N, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Gnrl_Gens, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_V_L3N, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_V_L3N, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_V_L1L2, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_V_L1L2, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_V_L2L3, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_V_L2L3, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_V_L3L1, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_V_L3L1, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_A_L1, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_A_L1, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_Pf_Tot, 1, 14)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_A_L2, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_A_L2, 1, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_A_L3, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_Pf_Tot, 0, 14)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_A_L3, 1, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_Hz_NA, 0, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_Hz_NA, 1, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_kW_Tot, 0, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_kW_Tot, 1, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_kVar_Tot, 0, 12)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_kVAr_Tot, 1, 12)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Val_kVA_Tot, 1, 13)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_GnrlGens_Nm_kVA_Tot, 0, 13)
        Me.TableLayoutPanel3.Controls.Add(Me.PctrBx_GnsIcn, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(170, 15)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 15
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.2!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.200001!))
    End Sub

End Class
End Namespace
