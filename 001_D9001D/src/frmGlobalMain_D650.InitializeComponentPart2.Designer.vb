Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("None")

        'TrVw_Scada
        '
        Me.TrVw_Scada.Size = New System.Drawing.Size(199, 645)
        Me.TrVw_Scada.TabIndex = 0
        Me.TabPg_Parameters.Controls.Add(Me.Pnl_MainConfig)
        Me.TabPg_Parameters.Controls.Add(Me.TrVw_Configuration)
        Me.TabPg_Parameters.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Parameters.Name = "TabPg_Parameters"
        Me.TabPg_Parameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Parameters.Size = New System.Drawing.Size(205, 651)
        Me.TabPg_Parameters.TabIndex = 1
        Me.TabPg_Parameters.Text = "Configuration"
        Me.TabPg_Parameters.UseVisualStyleBackColor = True
        '
        'Pnl_MainConfig
        '
        Me.Pnl_MainConfig.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToFile)
        Me.Pnl_MainConfig.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_MainConfig.Location = New System.Drawing.Point(3, 468)
        Me.Pnl_MainConfig.Name = "Pnl_MainConfig"
        Me.Pnl_MainConfig.Size = New System.Drawing.Size(199, 180)
        Me.Pnl_MainConfig.TabIndex = 3
        '
        'Btn_WrToDev
        '
        Me.Btn_WrToDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToDev.Enabled = False
        Me.Btn_WrToDev.Location = New System.Drawing.Point(23, 96)
        Me.Btn_WrToDev.Name = "Btn_WrToDev"
        Me.Btn_WrToDev.Size = New System.Drawing.Size(155, 28)
        Me.Btn_WrToDev.TabIndex = 2
        Me.Btn_WrToDev.Text = "Write To Device"
        Me.Btn_WrToDev.UseVisualStyleBackColor = True
        Me.Btn_RdFrmDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmDev.Enabled = False
        Me.Btn_RdFrmDev.Location = New System.Drawing.Point(22, 16)
        Me.Btn_RdFrmDev.Name = "Btn_RdFrmDev"
        Me.Btn_RdFrmDev.Size = New System.Drawing.Size(155, 28)
        Me.Btn_RdFrmDev.TabIndex = 0
        Me.Btn_RdFrmDev.Text = "Read From Device"
        Me.Btn_RdFrmDev.UseVisualStyleBackColor = True
        Me.Btn_RdFrmFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmFile.Location = New System.Drawing.Point(22, 56)
        Me.Btn_RdFrmFile.Name = "Btn_RdFrmFile"
        Me.Btn_RdFrmFile.Size = New System.Drawing.Size(155, 28)
        Me.Btn_RdFrmFile.TabIndex = 1
        Me.Btn_RdFrmFile.Text = "Read From File"
        Me.Btn_RdFrmFile.UseVisualStyleBackColor = True
        Me.Btn_WrToFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToFile.Enabled = False
        Me.Btn_WrToFile.Location = New System.Drawing.Point(23, 136)
        Me.Btn_WrToFile.Name = "Btn_WrToFile"
        Me.Btn_WrToFile.Size = New System.Drawing.Size(155, 28)
        Me.Btn_WrToFile.TabIndex = 3
        Me.Btn_WrToFile.Text = "Write To File"
        Me.Btn_WrToFile.UseVisualStyleBackColor = True
        '
        'TrVw_Configuration
        '
        Me.TrVw_Configuration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Configuration.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Configuration.Name = "TrVw_Configuration"
        TreeNode2.Name = "Node0"
        TreeNode2.Text = "None"
        Me.TrVw_Configuration.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        Me.TrVw_Configuration.Size = New System.Drawing.Size(199, 645)
        Me.TrVw_Configuration.TabIndex = 2
        '
        'Pnl_Scada
        '
        Me.Pnl_Scada.Controls.Add(Me.Tab_Scada)
        Me.Pnl_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Scada.Name = "Pnl_Scada"
        Me.Pnl_Scada.Size = New System.Drawing.Size(1066, 677)
        Me.Pnl_Scada.TabIndex = 1
        '
        'Tab_Scada
        '
        Me.Tab_Scada.Controls.Add(Me.TabPg_General)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Mains)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Time)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Engine)
        Me.Tab_Scada.Controls.Add(Me.TabPg_DigitalIn)
        Me.Tab_Scada.Controls.Add(Me.TabPg_DigitalOut)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Alarms)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Counters)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Rectifiers)
        Me.Tab_Scada.Controls.Add(Me.TabPg_Eventlog)
        Me.Tab_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab_Scada.Location = New System.Drawing.Point(0, 0)
        Me.Tab_Scada.Name = "Tab_Scada"
        Me.Tab_Scada.SelectedIndex = 0
        Me.Tab_Scada.Size = New System.Drawing.Size(1066, 677)
        Me.Tab_Scada.TabIndex = 0
        '
        'TabPg_General
        '
        Me.TabPg_General.AutoScroll = True
        Me.TabPg_General.BackColor = System.Drawing.SystemColors.Control
        Me.TabPg_General.Controls.Add(Me.GrpBx_Gnrl_Mains)
        Me.TabPg_General.Controls.Add(Me.GrpBx_Gnrl_KeyBrd)
        Me.TabPg_General.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_General.Name = "TabPg_General"
        Me.TabPg_General.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_General.TabIndex = 2
        Me.TabPg_General.Text = "General"
        '
        'GrpBx_Gnrl_Mains
        '
        Me.GrpBx_Gnrl_Mains.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.TableLayoutPanel7)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.TableLayoutPanel9)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.Lbl_Gnrl_Alrms)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.Lbl_Gnrl_Alarm_Val)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.PctrBx_AlrmIcn)
        Me.GrpBx_Gnrl_Mains.Location = New System.Drawing.Point(253, 21)
        Me.GrpBx_Gnrl_Mains.Name = "GrpBx_Gnrl_Mains"
        Me.GrpBx_Gnrl_Mains.Size = New System.Drawing.Size(733, 383)
        Me.GrpBx_Gnrl_Mains.TabIndex = 12
        Me.GrpBx_Gnrl_Mains.TabStop = False
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 61.03286!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.96714!))
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Rpm, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Rpm_Val, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_BatteryBankTemp, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_BatteryBankTemp_Val, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_AmbientTemp, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_AmbientTemp_Val, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_BatterySoc, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_Sens1Press_Val, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_ChargeLoad, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_ChargeLoad_Val, 1, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_BattVoltAmp, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_BattVoltAmp_Val, 1, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_P1_P2, 0, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.Lbl_Gnrl_P1_P2_Val, 1, 6)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(173, 18)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 15
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(213, 246)
        Me.TableLayoutPanel7.TabIndex = 73
        '
        'Lbl_Gnrl_Rpm
        '
        Me.Lbl_Gnrl_Rpm.AutoSize = True
        Me.Lbl_Gnrl_Rpm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Rpm.Location = New System.Drawing.Point(3, 109)
        Me.Lbl_Gnrl_Rpm.Name = "Lbl_Gnrl_Rpm"
        Me.Lbl_Gnrl_Rpm.Size = New System.Drawing.Size(123, 16)
        Me.Lbl_Gnrl_Rpm.TabIndex = 70
        Me.Lbl_Gnrl_Rpm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_Rpm_Val
        '
        Me.Lbl_Gnrl_Rpm_Val.AutoSize = True
        Me.Lbl_Gnrl_Rpm_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Rpm_Val.Location = New System.Drawing.Point(132, 109)
        Me.Lbl_Gnrl_Rpm_Val.Name = "Lbl_Gnrl_Rpm_Val"
        Me.Lbl_Gnrl_Rpm_Val.Size = New System.Drawing.Size(78, 16)
        Me.Lbl_Gnrl_Rpm_Val.TabIndex = 69
        Me.Lbl_Gnrl_Rpm_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_BatteryBankTemp
        '
        Me.Lbl_Gnrl_BatteryBankTemp.AutoSize = True
        Me.Lbl_Gnrl_BatteryBankTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_BatteryBankTemp.Location = New System.Drawing.Point(3, 13)
        Me.Lbl_Gnrl_BatteryBankTemp.Name = "Lbl_Gnrl_BatteryBankTemp"
        Me.Lbl_Gnrl_BatteryBankTemp.Size = New System.Drawing.Size(123, 16)
        Me.Lbl_Gnrl_BatteryBankTemp.TabIndex = 37
        Me.Lbl_Gnrl_BatteryBankTemp.Text = "Batt Bank Temp"
        Me.Lbl_Gnrl_BatteryBankTemp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_BatteryBankTemp_Val
        '
        Me.Lbl_Gnrl_BatteryBankTemp_Val.AutoSize = True
        Me.Lbl_Gnrl_BatteryBankTemp_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_BatteryBankTemp_Val.Location = New System.Drawing.Point(132, 13)
        Me.Lbl_Gnrl_BatteryBankTemp_Val.Name = "Lbl_Gnrl_BatteryBankTemp_Val"
        Me.Lbl_Gnrl_BatteryBankTemp_Val.Size = New System.Drawing.Size(78, 16)
        Me.Lbl_Gnrl_BatteryBankTemp_Val.TabIndex = 40
        Me.Lbl_Gnrl_BatteryBankTemp_Val.Text = "---- °C"
        Me.Lbl_Gnrl_BatteryBankTemp_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_AmbientTemp
        '
        Me.Lbl_Gnrl_AmbientTemp.AutoSize = True
        Me.Lbl_Gnrl_AmbientTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_AmbientTemp.Location = New System.Drawing.Point(3, 29)
        Me.Lbl_Gnrl_AmbientTemp.Name = "Lbl_Gnrl_AmbientTemp"
        Me.Lbl_Gnrl_AmbientTemp.Size = New System.Drawing.Size(123, 16)
        Me.Lbl_Gnrl_AmbientTemp.TabIndex = 38
        Me.Lbl_Gnrl_AmbientTemp.Text = "Ambient Temp"
        Me.Lbl_Gnrl_AmbientTemp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_AmbientTemp_Val
        '
        Me.Lbl_Gnrl_AmbientTemp_Val.AutoSize = True
        Me.Lbl_Gnrl_AmbientTemp_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_AmbientTemp_Val.Location = New System.Drawing.Point(132, 29)
        Me.Lbl_Gnrl_AmbientTemp_Val.Name = "Lbl_Gnrl_AmbientTemp_Val"
        Me.Lbl_Gnrl_AmbientTemp_Val.Size = New System.Drawing.Size(78, 16)
        Me.Lbl_Gnrl_AmbientTemp_Val.TabIndex = 41
        Me.Lbl_Gnrl_AmbientTemp_Val.Text = "---- °C"
        Me.Lbl_Gnrl_AmbientTemp_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkRed
        Me.Label8.Location = New System.Drawing.Point(3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 13)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "Charge State And Temp"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_BatterySoc
        '
        Me.Lbl_Gnrl_BatterySoc.AutoSize = True
        Me.Lbl_Gnrl_BatterySoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_BatterySoc.Location = New System.Drawing.Point(3, 45)
        Me.Lbl_Gnrl_BatterySoc.Name = "Lbl_Gnrl_BatterySoc"
        Me.Lbl_Gnrl_BatterySoc.Size = New System.Drawing.Size(123, 16)
        Me.Lbl_Gnrl_BatterySoc.TabIndex = 39
        Me.Lbl_Gnrl_BatterySoc.Text = "Battery SOC"
        Me.Lbl_Gnrl_BatterySoc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_Sens1Press_Val
        '
        Me.Lbl_Gnrl_Sens1Press_Val.AutoSize = True
        Me.Lbl_Gnrl_Sens1Press_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Sens1Press_Val.Location = New System.Drawing.Point(132, 45)
        Me.Lbl_Gnrl_Sens1Press_Val.Name = "Lbl_Gnrl_Sens1Press_Val"
        Me.Lbl_Gnrl_Sens1Press_Val.Size = New System.Drawing.Size(78, 16)
        Me.Lbl_Gnrl_Sens1Press_Val.TabIndex = 42
        Me.Lbl_Gnrl_Sens1Press_Val.Text = "---- %"
        Me.Lbl_Gnrl_Sens1Press_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_ChargeLoad
        '
        Me.Lbl_Gnrl_ChargeLoad.AutoSize = True
        Me.Lbl_Gnrl_ChargeLoad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_ChargeLoad.Location = New System.Drawing.Point(3, 61)
        Me.Lbl_Gnrl_ChargeLoad.Name = "Lbl_Gnrl_ChargeLoad"
        Me.Lbl_Gnrl_ChargeLoad.Size = New System.Drawing.Size(123, 16)
        Me.Lbl_Gnrl_ChargeLoad.TabIndex = 43
        Me.Lbl_Gnrl_ChargeLoad.Text = "Load"
        Me.Lbl_Gnrl_ChargeLoad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_ChargeLoad_Val
        '
        Me.Lbl_Gnrl_ChargeLoad_Val.AutoSize = True
        Me.Lbl_Gnrl_ChargeLoad_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_ChargeLoad_Val.Location = New System.Drawing.Point(132, 61)
        Me.Lbl_Gnrl_ChargeLoad_Val.Name = "Lbl_Gnrl_ChargeLoad_Val"
        Me.Lbl_Gnrl_ChargeLoad_Val.Size = New System.Drawing.Size(78, 16)
        Me.Lbl_Gnrl_ChargeLoad_Val.TabIndex = 46
        Me.Lbl_Gnrl_ChargeLoad_Val.Text = "---- A"
        Me.Lbl_Gnrl_ChargeLoad_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_BattVoltAmp
        '
        Me.Lbl_Gnrl_BattVoltAmp.AutoSize = True
        Me.Lbl_Gnrl_BattVoltAmp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_BattVoltAmp.Location = New System.Drawing.Point(3, 77)
        Me.Lbl_Gnrl_BattVoltAmp.Name = "Lbl_Gnrl_BattVoltAmp"
        Me.Lbl_Gnrl_BattVoltAmp.Size = New System.Drawing.Size(123, 16)
        Me.Lbl_Gnrl_BattVoltAmp.TabIndex = 44
        Me.Lbl_Gnrl_BattVoltAmp.Text = "Batt"
        Me.Lbl_Gnrl_BattVoltAmp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_BattVoltAmp_Val
        '
        Me.Lbl_Gnrl_BattVoltAmp_Val.AutoSize = True
        Me.Lbl_Gnrl_BattVoltAmp_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_BattVoltAmp_Val.Location = New System.Drawing.Point(132, 77)
        Me.Lbl_Gnrl_BattVoltAmp_Val.Name = "Lbl_Gnrl_BattVoltAmp_Val"
        Me.Lbl_Gnrl_BattVoltAmp_Val.Size = New System.Drawing.Size(78, 16)
        Me.Lbl_Gnrl_BattVoltAmp_Val.TabIndex = 47
        Me.Lbl_Gnrl_BattVoltAmp_Val.Text = "----"
        Me.Lbl_Gnrl_BattVoltAmp_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_P1_P2
        '
        Me.Lbl_Gnrl_P1_P2.AutoSize = True
        Me.Lbl_Gnrl_P1_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_P1_P2.Location = New System.Drawing.Point(3, 93)
        Me.Lbl_Gnrl_P1_P2.Name = "Lbl_Gnrl_P1_P2"
        Me.Lbl_Gnrl_P1_P2.Size = New System.Drawing.Size(123, 16)
        Me.Lbl_Gnrl_P1_P2.TabIndex = 45
        Me.Lbl_Gnrl_P1_P2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_P1_P2_Val
        '
        Me.Lbl_Gnrl_P1_P2_Val.AutoSize = True
        Me.Lbl_Gnrl_P1_P2_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_P1_P2_Val.Location = New System.Drawing.Point(132, 93)
        Me.Lbl_Gnrl_P1_P2_Val.Name = "Lbl_Gnrl_P1_P2_Val"
        Me.Lbl_Gnrl_P1_P2_Val.Size = New System.Drawing.Size(78, 16)
        Me.Lbl_Gnrl_P1_P2_Val.TabIndex = 48
        Me.Lbl_Gnrl_P1_P2_Val.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L1N, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L1N, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L2N, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L2N, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_Gnrl_Gens, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L3N, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L3N, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L1L2, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L1L2, 1, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L2L3, 0, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L2L3, 1, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_V_L3L1, 0, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_V_L3L1, 1, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Nm_Freq, 0, 7)
        Me.TableLayoutPanel9.Controls.Add(Me.Lbl_GnrlInp_Val_Hz_NA, 1, 7)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(16, 18)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 15
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.142858!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(150, 246)
        Me.TableLayoutPanel9.TabIndex = 71
        '
        'Lbl_GnrlInp_Nm_V_L1N
        '
        Me.Lbl_GnrlInp_Nm_V_L1N.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L1N.Location = New System.Drawing.Point(3, 13)
        Me.Lbl_GnrlInp_Nm_V_L1N.Name = "Lbl_GnrlInp_Nm_V_L1N"
        Me.Lbl_GnrlInp_Nm_V_L1N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L1N.TabIndex = 37
        Me.Lbl_GnrlInp_Nm_V_L1N.Text = "V L1-N:"
        Me.Lbl_GnrlInp_Nm_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L1N
        '
        Me.Lbl_GnrlInp_Val_V_L1N.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L1N.Location = New System.Drawing.Point(78, 13)
        Me.Lbl_GnrlInp_Val_V_L1N.Name = "Lbl_GnrlInp_Val_V_L1N"
        Me.Lbl_GnrlInp_Val_V_L1N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L1N.TabIndex = 40
        Me.Lbl_GnrlInp_Val_V_L1N.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_V_L2N
        '
        Me.Lbl_GnrlInp_Nm_V_L2N.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L2N.Location = New System.Drawing.Point(3, 29)
        Me.Lbl_GnrlInp_Nm_V_L2N.Name = "Lbl_GnrlInp_Nm_V_L2N"
        Me.Lbl_GnrlInp_Nm_V_L2N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L2N.TabIndex = 38
        Me.Lbl_GnrlInp_Nm_V_L2N.Text = "V L2-N:"
        Me.Lbl_GnrlInp_Nm_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L2N
        '
        Me.Lbl_GnrlInp_Val_V_L2N.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L2N.Location = New System.Drawing.Point(78, 29)
        Me.Lbl_GnrlInp_Val_V_L2N.Name = "Lbl_GnrlInp_Val_V_L2N"
        Me.Lbl_GnrlInp_Val_V_L2N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L2N.TabIndex = 41
        Me.Lbl_GnrlInp_Val_V_L2N.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_Gens
        '
        Me.Lbl_Gnrl_Gens.AutoSize = True
        Me.Lbl_Gnrl_Gens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Gens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Gnrl_Gens.ForeColor = System.Drawing.Color.DarkRed
        Me.Lbl_Gnrl_Gens.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Gnrl_Gens.Name = "Lbl_Gnrl_Gens"
        Me.Lbl_Gnrl_Gens.Size = New System.Drawing.Size(69, 13)
        Me.Lbl_Gnrl_Gens.TabIndex = 68
        Me.Lbl_Gnrl_Gens.Text = "Input"
        Me.Lbl_Gnrl_Gens.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Nm_V_L3N
        '
        Me.Lbl_GnrlInp_Nm_V_L3N.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L3N.Location = New System.Drawing.Point(3, 45)
        Me.Lbl_GnrlInp_Nm_V_L3N.Name = "Lbl_GnrlInp_Nm_V_L3N"
        Me.Lbl_GnrlInp_Nm_V_L3N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L3N.TabIndex = 39
        Me.Lbl_GnrlInp_Nm_V_L3N.Text = "V L3-N:"
        Me.Lbl_GnrlInp_Nm_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L3N
        '
        Me.Lbl_GnrlInp_Val_V_L3N.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L3N.Location = New System.Drawing.Point(78, 45)
        Me.Lbl_GnrlInp_Val_V_L3N.Name = "Lbl_GnrlInp_Val_V_L3N"
        Me.Lbl_GnrlInp_Val_V_L3N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L3N.TabIndex = 42
        Me.Lbl_GnrlInp_Val_V_L3N.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_V_L1L2
        '
        Me.Lbl_GnrlInp_Nm_V_L1L2.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L1L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L1L2.Location = New System.Drawing.Point(3, 61)
        Me.Lbl_GnrlInp_Nm_V_L1L2.Name = "Lbl_GnrlInp_Nm_V_L1L2"
        Me.Lbl_GnrlInp_Nm_V_L1L2.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L1L2.TabIndex = 43
        Me.Lbl_GnrlInp_Nm_V_L1L2.Text = "V L1-L2:"
        Me.Lbl_GnrlInp_Nm_V_L1L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L1L2
        '
        Me.Lbl_GnrlInp_Val_V_L1L2.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L1L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L1L2.Location = New System.Drawing.Point(78, 61)
        Me.Lbl_GnrlInp_Val_V_L1L2.Name = "Lbl_GnrlInp_Val_V_L1L2"
        Me.Lbl_GnrlInp_Val_V_L1L2.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L1L2.TabIndex = 46
        Me.Lbl_GnrlInp_Val_V_L1L2.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L1L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_V_L2L3
        '
        Me.Lbl_GnrlInp_Nm_V_L2L3.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L2L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L2L3.Location = New System.Drawing.Point(3, 77)
        Me.Lbl_GnrlInp_Nm_V_L2L3.Name = "Lbl_GnrlInp_Nm_V_L2L3"
        Me.Lbl_GnrlInp_Nm_V_L2L3.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L2L3.TabIndex = 44
        Me.Lbl_GnrlInp_Nm_V_L2L3.Text = "V L2-L3:"
        Me.Lbl_GnrlInp_Nm_V_L2L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L2L3
        '
        Me.Lbl_GnrlInp_Val_V_L2L3.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L2L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L2L3.Location = New System.Drawing.Point(78, 77)
        Me.Lbl_GnrlInp_Val_V_L2L3.Name = "Lbl_GnrlInp_Val_V_L2L3"
        Me.Lbl_GnrlInp_Val_V_L2L3.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L2L3.TabIndex = 47
        Me.Lbl_GnrlInp_Val_V_L2L3.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L2L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_V_L3L1
        '
        Me.Lbl_GnrlInp_Nm_V_L3L1.AutoSize = True
        Me.Lbl_GnrlInp_Nm_V_L3L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_V_L3L1.Location = New System.Drawing.Point(3, 93)
        Me.Lbl_GnrlInp_Nm_V_L3L1.Name = "Lbl_GnrlInp_Nm_V_L3L1"
        Me.Lbl_GnrlInp_Nm_V_L3L1.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_V_L3L1.TabIndex = 45
        Me.Lbl_GnrlInp_Nm_V_L3L1.Text = "V L3-L1:"
        Me.Lbl_GnrlInp_Nm_V_L3L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L3L1
        '
        Me.Lbl_GnrlInp_Val_V_L3L1.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L3L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L3L1.Location = New System.Drawing.Point(78, 93)
        Me.Lbl_GnrlInp_Val_V_L3L1.Name = "Lbl_GnrlInp_Val_V_L3L1"
        Me.Lbl_GnrlInp_Val_V_L3L1.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L3L1.TabIndex = 48
        Me.Lbl_GnrlInp_Val_V_L3L1.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L3L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_Freq
        '
        Me.Lbl_GnrlInp_Nm_Freq.AutoSize = True
        Me.Lbl_GnrlInp_Nm_Freq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_Freq.Location = New System.Drawing.Point(3, 109)
        Me.Lbl_GnrlInp_Nm_Freq.Name = "Lbl_GnrlInp_Nm_Freq"
        Me.Lbl_GnrlInp_Nm_Freq.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Nm_Freq.TabIndex = 69
        Me.Lbl_GnrlInp_Nm_Freq.Text = "Freq:"
        Me.Lbl_GnrlInp_Nm_Freq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_Hz_NA
        '
        Me.Lbl_GnrlInp_Val_Hz_NA.AutoSize = True
        Me.Lbl_GnrlInp_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_Hz_NA.Location = New System.Drawing.Point(78, 109)
        Me.Lbl_GnrlInp_Val_Hz_NA.Name = "Lbl_GnrlInp_Val_Hz_NA"
        Me.Lbl_GnrlInp_Val_Hz_NA.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_Hz_NA.TabIndex = 70
        Me.Lbl_GnrlInp_Val_Hz_NA.Text = "---Hz"
        Me.Lbl_GnrlInp_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Gnrl_Alrms
        '
        Me.Lbl_Gnrl_Alrms.AutoSize = True
        Me.Lbl_Gnrl_Alrms.ForeColor = System.Drawing.Color.Black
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
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Up)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Down)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Right)
        Me.GrpBx_Gnrl_KeyBrd.Controls.Add(Me.Btn_Pnl_Left)
        Me.GrpBx_Gnrl_KeyBrd.Location = New System.Drawing.Point(15, 21)
        Me.GrpBx_Gnrl_KeyBrd.Name = "GrpBx_Gnrl_KeyBrd"
        Me.GrpBx_Gnrl_KeyBrd.Size = New System.Drawing.Size(221, 143)
        Me.GrpBx_Gnrl_KeyBrd.TabIndex = 11
        Me.GrpBx_Gnrl_KeyBrd.TabStop = False
        '
        'Btn_Pnl_Up
        '
        Me.Btn_Pnl_Up.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Up.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Up.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Up.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Up.Location = New System.Drawing.Point(87, 19)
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
        Me.Btn_Pnl_Down.Location = New System.Drawing.Point(87, 93)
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
        Me.Btn_Pnl_Right.Location = New System.Drawing.Point(125, 56)
        Me.Btn_Pnl_Right.Name = "Btn_Pnl_Right"
        Me.Btn_Pnl_Right.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Right.TabIndex = 2
        Me.Btn_Pnl_Right.Text = "˃"
        Me.Btn_Pnl_Right.UseVisualStyleBackColor = True
        '
        'Btn_Pnl_Left
        '
        Me.Btn_Pnl_Left.FlatAppearance.BorderSize = 0
        Me.Btn_Pnl_Left.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Left.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btn_Pnl_Left.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Btn_Pnl_Left.Location = New System.Drawing.Point(49, 57)
        Me.Btn_Pnl_Left.Name = "Btn_Pnl_Left"
        Me.Btn_Pnl_Left.Size = New System.Drawing.Size(40, 40)
        Me.Btn_Pnl_Left.TabIndex = 3
        Me.Btn_Pnl_Left.Text = "˂"
        Me.Btn_Pnl_Left.UseVisualStyleBackColor = True
        '
        'TabPg_Mains
        '
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_PhtN)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_PhtPh)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_PhtPh)
        Me.TabPg_Mains.Controls.Add(Me.TblLytPnl_Main_FrqNCur)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_FrqAvVolt)
        Me.TabPg_Mains.Controls.Add(Me.Lbl_Mains_Cap_PhtN)
        Me.TabPg_Mains.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Mains.Name = "TabPg_Mains"
        Me.TabPg_Mains.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Mains.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Mains.TabIndex = 0
        Me.TabPg_Mains.Text = "Mains"
        Me.TabPg_Mains.UseVisualStyleBackColor = True
        '
        'TblLytPnl_Main_PhtN
        '
        Me.TblLytPnl_Main_PhtN.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_PhtN.ColumnCount = 3
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_V3N, 2, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_V2N, 1, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_V1N, 0, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_V3N, 2, 0)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_V2N, 1, 0)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_V1N, 0, 0)
        Me.TblLytPnl_Main_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_PhtN.Location = New System.Drawing.Point(19, 52)
        Me.TblLytPnl_Main_PhtN.Name = "TblLytPnl_Main_PhtN"
        Me.TblLytPnl_Main_PhtN.RowCount = 2
        Me.TblLytPnl_Main_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtN.Size = New System.Drawing.Size(MaxEventNum, 50)
        Me.TblLytPnl_Main_PhtN.TabIndex = 8
        '
        'Lbl_Mains_Val_V_V3N
        '
        Me.Lbl_Mains_Val_V_V3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V3N.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_V_V3N.Name = "Lbl_Mains_Val_V_V3N"
        Me.Lbl_Mains_Val_V_V3N.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_V3N.TabIndex = 7
        Me.Lbl_Mains_Val_V_V3N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_V2N
        '
        Me.Lbl_Mains_Val_V_V2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V2N.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_V_V2N.Name = "Lbl_Mains_Val_V_V2N"
        Me.Lbl_Mains_Val_V_V2N.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_V2N.TabIndex = 6
        Me.Lbl_Mains_Val_V_V2N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_V1N
        '
        Me.Lbl_Mains_Val_V_V1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V1N.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_V_V1N.Name = "Lbl_Mains_Val_V_V1N"
        Me.Lbl_Mains_Val_V_V1N.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_V1N.TabIndex = 5
        Me.Lbl_Mains_Val_V_V1N.Tag = ""
        Me.Lbl_Mains_Val_V_V1N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V3N
        '
        Me.Lbl_Mains_Nm_V_V3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V3N.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_V_V3N.Name = "Lbl_Mains_Nm_V_V3N"
        Me.Lbl_Mains_Nm_V_V3N.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_V3N.TabIndex = 4
        Me.Lbl_Mains_Nm_V_V3N.Text = "V3-N"
        Me.Lbl_Mains_Nm_V_V3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V2N
        '
        Me.Lbl_Mains_Nm_V_V2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V2N.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_V_V2N.Name = "Lbl_Mains_Nm_V_V2N"
        Me.Lbl_Mains_Nm_V_V2N.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_V2N.TabIndex = 3
        Me.Lbl_Mains_Nm_V_V2N.Text = "V2-N"
        Me.Lbl_Mains_Nm_V_V2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V1N
        '
        Me.Lbl_Mains_Nm_V_V1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V1N.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_V_V1N.Name = "Lbl_Mains_Nm_V_V1N"
        Me.Lbl_Mains_Nm_V_V1N.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_V1N.TabIndex = 2
        Me.Lbl_Mains_Nm_V_V1N.Text = "V1-N"
        Me.Lbl_Mains_Nm_V_V1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_PhtPh
        '
        Me.TblLytPnl_Main_PhtPh.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_PhtPh.ColumnCount = 3
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_U31, 2, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_U23, 1, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_U12, 0, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_U31, 2, 0)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_U23, 1, 0)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_U12, 0, 0)
        Me.TblLytPnl_Main_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_PhtPh.Location = New System.Drawing.Point(476, 52)
        Me.TblLytPnl_Main_PhtPh.Name = "TblLytPnl_Main_PhtPh"
        Me.TblLytPnl_Main_PhtPh.RowCount = 2
        Me.TblLytPnl_Main_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtPh.Size = New System.Drawing.Size(MaxEventNum, 50)
        Me.TblLytPnl_Main_PhtPh.TabIndex = 9
        '
        'Lbl_Mains_Val_V_U31
        '
        Me.Lbl_Mains_Val_V_U31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U31.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_V_U31.Name = "Lbl_Mains_Val_V_U31"
        Me.Lbl_Mains_Val_V_U31.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_U31.TabIndex = 7

    End Sub

End Class
End Namespace
