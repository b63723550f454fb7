Namespace D9001D
Partial Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalMain_DK70))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel6.Controls.Add(Me.UsrCnt_LoadHour, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.UsrCnt_MotorStrHour, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.UsrCnt_FanStrHour, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Btn_Counters_FanStarHour_Reset, 1, 3)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(436, 49)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 5
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(397, 338)
        Me.TableLayoutPanel6.TabIndex = 23
        '
        'UsrCnt_RunHour
        '
        Me.UsrCnt_RunHour.AutoSize = True
        Me.UsrCnt_RunHour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_RunHour.CounterName = "R-H"
        Me.UsrCnt_RunHour.CounterValue = "0.0"
        Me.UsrCnt_RunHour.Location = New System.Drawing.Point(4, 4)
        Me.UsrCnt_RunHour.Name = "UsrCnt_RunHour"
        Me.UsrCnt_RunHour.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_RunHour.TabIndex = 0
        Me.UsrCnt_RunHour.UnitName = "H"
        '
        'Btn_Counters_RunHour_Reset
        '
        Me.Btn_Counters_RunHour_Reset.Location = New System.Drawing.Point(268, 4)
        Me.Btn_Counters_RunHour_Reset.Name = "Btn_Counters_RunHour_Reset"
        Me.Btn_Counters_RunHour_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_RunHour_Reset.TabIndex = 8
        Me.Btn_Counters_RunHour_Reset.Text = "RESET"
        Me.Btn_Counters_RunHour_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_MotorStarHour_Reset
        '
        Me.Btn_Counters_MotorStarHour_Reset.Location = New System.Drawing.Point(268, 136)
        Me.Btn_Counters_MotorStarHour_Reset.Name = "Btn_Counters_MotorStarHour_Reset"
        Me.Btn_Counters_MotorStarHour_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_MotorStarHour_Reset.TabIndex = 8
        Me.Btn_Counters_MotorStarHour_Reset.Text = "RESET"
        Me.Btn_Counters_MotorStarHour_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_LoadHour_Reset
        '
        Me.Btn_Counters_LoadHour_Reset.Location = New System.Drawing.Point(268, 70)
        Me.Btn_Counters_LoadHour_Reset.Name = "Btn_Counters_LoadHour_Reset"
        Me.Btn_Counters_LoadHour_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_LoadHour_Reset.TabIndex = 8
        Me.Btn_Counters_LoadHour_Reset.Text = "RESET"
        Me.Btn_Counters_LoadHour_Reset.UseVisualStyleBackColor = True
        '
        'UsrCnt_LoadHour
        '
        Me.UsrCnt_LoadHour.AutoSize = True
        Me.UsrCnt_LoadHour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_LoadHour.CounterName = "L-H"
        Me.UsrCnt_LoadHour.CounterValue = "0.0"
        Me.UsrCnt_LoadHour.Location = New System.Drawing.Point(4, 70)
        Me.UsrCnt_LoadHour.Name = "UsrCnt_LoadHour"
        Me.UsrCnt_LoadHour.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_LoadHour.TabIndex = 9
        Me.UsrCnt_LoadHour.UnitName = "H"
        '
        'UsrCnt_MotorStrHour
        '
        Me.UsrCnt_MotorStrHour.AutoSize = True
        Me.UsrCnt_MotorStrHour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_MotorStrHour.CounterName = "M-S"
        Me.UsrCnt_MotorStrHour.CounterValue = "0.0"
        Me.UsrCnt_MotorStrHour.Location = New System.Drawing.Point(4, 136)
        Me.UsrCnt_MotorStrHour.Name = "UsrCnt_MotorStrHour"
        Me.UsrCnt_MotorStrHour.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_MotorStrHour.TabIndex = 10
        Me.UsrCnt_MotorStrHour.UnitName = "H"
        '
        'UsrCnt_FanStrHour
        '
        Me.UsrCnt_FanStrHour.AutoSize = True
        Me.UsrCnt_FanStrHour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_FanStrHour.CounterName = "F-S"
        Me.UsrCnt_FanStrHour.CounterValue = "0.0"
        Me.UsrCnt_FanStrHour.Location = New System.Drawing.Point(4, 202)
        Me.UsrCnt_FanStrHour.Name = "UsrCnt_FanStrHour"
        Me.UsrCnt_FanStrHour.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_FanStrHour.TabIndex = 11
        Me.UsrCnt_FanStrHour.UnitName = "H"
        '
        'Btn_Counters_FanStarHour_Reset
        '
        Me.Btn_Counters_FanStarHour_Reset.Location = New System.Drawing.Point(268, 202)
        Me.Btn_Counters_FanStarHour_Reset.Name = "Btn_Counters_FanStarHour_Reset"
        Me.Btn_Counters_FanStarHour_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_FanStarHour_Reset.TabIndex = 12
        Me.Btn_Counters_FanStarHour_Reset.Text = "RESET"
        Me.Btn_Counters_FanStarHour_Reset.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(397, 25)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Services"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 131.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_ServiceE, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_ServiceA, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_ServA_Reset, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_ServD_Reset, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_ServC_Reset, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_ServB_Reset, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_ServiceB, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_ServiceC, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_ServiceD, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_ServE_Reset, 1, 4)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(19, 49)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(397, 338)
        Me.TableLayoutPanel5.TabIndex = 21
        '
        'UsrCnt_ServiceE
        '
        Me.UsrCnt_ServiceE.AutoSize = True
        Me.UsrCnt_ServiceE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_ServiceE.CounterName = "Service E"
        Me.UsrCnt_ServiceE.CounterValue = "0.0"
        Me.UsrCnt_ServiceE.Location = New System.Drawing.Point(4, 268)
        Me.UsrCnt_ServiceE.Name = "UsrCnt_ServiceE"
        Me.UsrCnt_ServiceE.Size = New System.Drawing.Size(255, 64)
        Me.UsrCnt_ServiceE.TabIndex = 12
        Me.UsrCnt_ServiceE.UnitName = "H"
        '
        'UsrCnt_ServiceA
        '
        Me.UsrCnt_ServiceA.AutoSize = True
        Me.UsrCnt_ServiceA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_ServiceA.CounterName = "Service A"
        Me.UsrCnt_ServiceA.CounterValue = "0.0"
        Me.UsrCnt_ServiceA.Location = New System.Drawing.Point(4, 4)
        Me.UsrCnt_ServiceA.Name = "UsrCnt_ServiceA"
        Me.UsrCnt_ServiceA.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_ServiceA.TabIndex = 0
        Me.UsrCnt_ServiceA.UnitName = "H"
        '
        'Btn_Counters_ServA_Reset
        '
        Me.Btn_Counters_ServA_Reset.Location = New System.Drawing.Point(268, 4)
        Me.Btn_Counters_ServA_Reset.Name = "Btn_Counters_ServA_Reset"
        Me.Btn_Counters_ServA_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_ServA_Reset.TabIndex = 8
        Me.Btn_Counters_ServA_Reset.Text = "RESET"
        Me.Btn_Counters_ServA_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_ServD_Reset
        '
        Me.Btn_Counters_ServD_Reset.Location = New System.Drawing.Point(268, 202)
        Me.Btn_Counters_ServD_Reset.Name = "Btn_Counters_ServD_Reset"
        Me.Btn_Counters_ServD_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_ServD_Reset.TabIndex = 8
        Me.Btn_Counters_ServD_Reset.Text = "RESET"
        Me.Btn_Counters_ServD_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_ServC_Reset
        '
        Me.Btn_Counters_ServC_Reset.Location = New System.Drawing.Point(268, 136)
        Me.Btn_Counters_ServC_Reset.Name = "Btn_Counters_ServC_Reset"
        Me.Btn_Counters_ServC_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_ServC_Reset.TabIndex = 8
        Me.Btn_Counters_ServC_Reset.Text = "RESET"
        Me.Btn_Counters_ServC_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_ServB_Reset
        '
        Me.Btn_Counters_ServB_Reset.Location = New System.Drawing.Point(268, 70)
        Me.Btn_Counters_ServB_Reset.Name = "Btn_Counters_ServB_Reset"
        Me.Btn_Counters_ServB_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_ServB_Reset.TabIndex = 8
        Me.Btn_Counters_ServB_Reset.Text = "RESET"
        Me.Btn_Counters_ServB_Reset.UseVisualStyleBackColor = True
        '
        'UsrCnt_ServiceB
        '
        Me.UsrCnt_ServiceB.AutoSize = True
        Me.UsrCnt_ServiceB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_ServiceB.CounterName = "Service B"
        Me.UsrCnt_ServiceB.CounterValue = "0.0"
        Me.UsrCnt_ServiceB.Location = New System.Drawing.Point(4, 70)
        Me.UsrCnt_ServiceB.Name = "UsrCnt_ServiceB"
        Me.UsrCnt_ServiceB.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_ServiceB.TabIndex = 9
        Me.UsrCnt_ServiceB.UnitName = "H"
        '
        'UsrCnt_ServiceC
        '
        Me.UsrCnt_ServiceC.AutoSize = True
        Me.UsrCnt_ServiceC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_ServiceC.CounterName = "Service C"
        Me.UsrCnt_ServiceC.CounterValue = "0.0"
        Me.UsrCnt_ServiceC.Location = New System.Drawing.Point(4, 136)
        Me.UsrCnt_ServiceC.Name = "UsrCnt_ServiceC"
        Me.UsrCnt_ServiceC.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_ServiceC.TabIndex = 10
        Me.UsrCnt_ServiceC.UnitName = "H"
        '
        'UsrCnt_ServiceD
        '
        Me.UsrCnt_ServiceD.AutoSize = True
        Me.UsrCnt_ServiceD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_ServiceD.CounterName = "Service D"
        Me.UsrCnt_ServiceD.CounterValue = "0.0"
        Me.UsrCnt_ServiceD.Location = New System.Drawing.Point(4, 202)
        Me.UsrCnt_ServiceD.Name = "UsrCnt_ServiceD"
        Me.UsrCnt_ServiceD.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_ServiceD.TabIndex = 11
        Me.UsrCnt_ServiceD.UnitName = "H"
        '
        'Btn_Counters_ServE_Reset
        '
        Me.Btn_Counters_ServE_Reset.Location = New System.Drawing.Point(268, 268)
        Me.Btn_Counters_ServE_Reset.Name = "Btn_Counters_ServE_Reset"
        Me.Btn_Counters_ServE_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_ServE_Reset.TabIndex = 13
        Me.Btn_Counters_ServE_Reset.Text = "RESET"
        Me.Btn_Counters_ServE_Reset.UseVisualStyleBackColor = True
        '
        'TabPg_Eventlog
        '
        Me.TabPg_Eventlog.Controls.Add(Me.Btn_WriteEventsToFile)
        Me.TabPg_Eventlog.Controls.Add(Me.Btn_ReadEventLogFromDevice)
        Me.TabPg_Eventlog.Controls.Add(Me.Dgv_Events)
        Me.TabPg_Eventlog.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Eventlog.Name = "TabPg_Eventlog"
        Me.TabPg_Eventlog.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Eventlog.TabIndex = 5
        Me.TabPg_Eventlog.Text = "Event Log"
        Me.TabPg_Eventlog.UseVisualStyleBackColor = True
        '
        'Btn_WriteEventsToFile
        '
        Me.Btn_WriteEventsToFile.Enabled = False
        Me.Btn_WriteEventsToFile.Location = New System.Drawing.Point(181, 521)
        Me.Btn_WriteEventsToFile.Name = "Btn_WriteEventsToFile"
        Me.Btn_WriteEventsToFile.Size = New System.Drawing.Size(147, 23)
        Me.Btn_WriteEventsToFile.TabIndex = 2
        Me.Btn_WriteEventsToFile.Text = "Write Events To File"
        Me.Btn_WriteEventsToFile.UseVisualStyleBackColor = True
        '
        'Btn_ReadEventLogFromDevice
        '
        Me.Btn_ReadEventLogFromDevice.Enabled = False
        Me.Btn_ReadEventLogFromDevice.Location = New System.Drawing.Point(15, 521)
        Me.Btn_ReadEventLogFromDevice.Name = "Btn_ReadEventLogFromDevice"
        Me.Btn_ReadEventLogFromDevice.Size = New System.Drawing.Size(147, 23)
        Me.Btn_ReadEventLogFromDevice.TabIndex = 1
        Me.Btn_ReadEventLogFromDevice.Text = "Read Events From Device"
        Me.Btn_ReadEventLogFromDevice.UseVisualStyleBackColor = True
        '
        'Dgv_Events
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Events.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.Dgv_Events.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv_Events.DefaultCellStyle = DataGridViewCellStyle18
        Me.Dgv_Events.Location = New System.Drawing.Point(15, 14)
        Me.Dgv_Events.Name = "Dgv_Events"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Events.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Events.RowsDefaultCellStyle = DataGridViewCellStyle20
        Me.Dgv_Events.RowTemplate.Height = 44
        Me.Dgv_Events.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Events.Size = New System.Drawing.Size(960, 484)
        Me.Dgv_Events.TabIndex = 0
        '
        'Pnl_Main
        '
        Me.Pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Main.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Main.Name = "Pnl_Main"
        Me.Pnl_Main.Size = New System.Drawing.Size(1066, 677)
        Me.Pnl_Main.TabIndex = 0
        '
        'Tmr_Scada
        '
        Me.Tmr_Scada.Interval = 500
        '
        'frmGlobalMain_DK70
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1291, 730)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGlobalMain_DK70"
        Me.Text = "Rainbow Plus DK70"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MnStrp_Main.ResumeLayout(False)
        Me.MnStrp_Main.PerformLayout()
        Me.TlStrp_MainBot.ResumeLayout(False)
        Me.TlStrp_MainBot.PerformLayout()
        Me.PnlMain.ResumeLayout(False)
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainer.ResumeLayout(False)
        Me.Main_TabLeft.ResumeLayout(False)
        Me.TabPg_Scada.ResumeLayout(False)
        Me.TabPg_Parameters.ResumeLayout(False)
        Me.Pnl_MainConfig.ResumeLayout(False)
        Me.Pnl_Scada.ResumeLayout(False)
        Me.Tab_Scada.ResumeLayout(False)
        Me.TabPg_General.ResumeLayout(False)
        CType(Me.PctrBx_Lcd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Gnrl_Mains.ResumeLayout(False)
        Me.GrpBx_Gnrl_Mains.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.PctrBx_AlrmIcn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Gnrl_KeyBrd.ResumeLayout(False)
        Me.GrpBx_Gnrl_KeyBrd.PerformLayout()
        Me.TabPg_Mains.ResumeLayout(False)
        Me.TblLytPnl_Main_FrqNCur.ResumeLayout(False)
        Me.TblLytPnl_Main_Cur.ResumeLayout(False)
        Me.TblLytPnl_Main_P.ResumeLayout(False)
        Me.TblLytPnl_Main_Q.ResumeLayout(False)
        Me.TblLytPnl_Main_S.ResumeLayout(False)
        Me.TblLytPnl_Main_Pf.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtN.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtPh.ResumeLayout(False)
        Me.TabPg_Time.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.ResumeLayout(False)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ResumeLayout(False)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.PerformLayout()
        Me.TblLytPnl_Time.ResumeLayout(False)
        Me.TabPg_Engine.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TabPg_DigitalIn.ResumeLayout(False)
        Me.Panel_Input_1.ResumeLayout(False)
        Me.TabPg_DigitalOut.ResumeLayout(False)
        Me.Panel_Output_1.ResumeLayout(False)
        Me.TabPg_Alarms.ResumeLayout(False)
        Me.TabPg_Counters.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TabPg_Eventlog.ResumeLayout(False)
        CType(Me.Dgv_Events, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
