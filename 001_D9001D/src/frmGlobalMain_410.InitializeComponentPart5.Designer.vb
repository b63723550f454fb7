Namespace D9001D
Partial Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()

        '
        'Usrcnt_Max_kWhImp
        '
        Me.Usrcnt_Max_kWhImp.CounterValue = Nothing
        Me.Usrcnt_Max_kWhImp.Location = New System.Drawing.Point(263, 718)
        Me.Usrcnt_Max_kWhImp.Name = "Usrcnt_Max_kWhImp"
        Me.Usrcnt_Max_kWhImp.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_kWhImp.TabIndex = 31
        Me.Usrcnt_Max_kWhImp.UnitName = "kWh"
        '
        'Usrcnt_Max_kWhExp
        '
        Me.Usrcnt_Max_kWhExp.AutoSize = True
        Me.Usrcnt_Max_kWhExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_kWhExp.CounterName = " "
        Me.Usrcnt_Max_kWhExp.CounterValue = Nothing
        Me.Usrcnt_Max_kWhExp.Location = New System.Drawing.Point(263, 783)
        Me.Usrcnt_Max_kWhExp.Name = "Usrcnt_Max_kWhExp"
        Me.Usrcnt_Max_kWhExp.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_kWhExp.TabIndex = 32
        Me.Usrcnt_Max_kWhExp.UnitName = "kWh"
        '
        'Usrcnt_Max_kVArInd
        '
        Me.Usrcnt_Max_kVArInd.AutoSize = True
        Me.Usrcnt_Max_kVArInd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_kVArInd.CounterName = " "
        Me.Usrcnt_Max_kVArInd.CounterValue = Nothing
        Me.Usrcnt_Max_kVArInd.Location = New System.Drawing.Point(263, 848)
        Me.Usrcnt_Max_kVArInd.Name = "Usrcnt_Max_kVArInd"
        Me.Usrcnt_Max_kVArInd.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_kVArInd.TabIndex = 33
        Me.Usrcnt_Max_kVArInd.UnitName = "kVArh"
        '
        'Usrcnt_Max_kVArCap
        '
        Me.Usrcnt_Max_kVArCap.AutoSize = True
        Me.Usrcnt_Max_kVArCap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_kVArCap.CounterName = " "
        Me.Usrcnt_Max_kVArCap.CounterValue = Nothing
        Me.Usrcnt_Max_kVArCap.Location = New System.Drawing.Point(263, 913)
        Me.Usrcnt_Max_kVArCap.Name = "Usrcnt_Max_kVArCap"
        Me.Usrcnt_Max_kVArCap.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_kVArCap.TabIndex = 34
        Me.Usrcnt_Max_kVArCap.UnitName = "kVArh"
        '
        'Btn_Reset_MinCounters
        '
        Me.Btn_Reset_MinCounters.Location = New System.Drawing.Point(16, 1041)
        Me.Btn_Reset_MinCounters.Name = "Btn_Reset_MinCounters"
        Me.Btn_Reset_MinCounters.Size = New System.Drawing.Size(257, 23)
        Me.Btn_Reset_MinCounters.TabIndex = 19
        Me.Btn_Reset_MinCounters.Text = "Reset Minimum Counters"
        Me.Btn_Reset_MinCounters.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label11.Location = New System.Drawing.Point(19, 29)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(254, 25)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Minimum Values"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Demand
        '
        Me.TabPg_Demand.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPg_Demand.Controls.Add(Me.Label61)
        Me.TabPg_Demand.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Demand.Name = "TabPg_Demand"
        Me.TabPg_Demand.Size = New System.Drawing.Size(1220, 625)
        Me.TabPg_Demand.TabIndex = 3
        Me.TabPg_Demand.Text = "Demands"
        Me.TabPg_Demand.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_I2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_I1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_I3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_IAvg, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_kW, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_kVAr, 0, 5)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(26, 55)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(255, 385)
        Me.TableLayoutPanel2.TabIndex = 27
        '
        'UsrCnt_Demand_I2
        '
        Me.UsrCnt_Demand_I2.AutoSize = True
        Me.UsrCnt_Demand_I2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_I2.CounterName = "I2 Demand"
        Me.UsrCnt_Demand_I2.CounterValue = Nothing
        Me.UsrCnt_Demand_I2.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_Demand_I2.Name = "UsrCnt_Demand_I2"
        Me.UsrCnt_Demand_I2.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Demand_I2.TabIndex = 18
        Me.UsrCnt_Demand_I2.UnitName = "A"
        '
        'UsrCnt_Demand_I1
        '
        Me.UsrCnt_Demand_I1.AutoSize = True
        Me.UsrCnt_Demand_I1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_I1.CounterName = "I1 Demand"
        Me.UsrCnt_Demand_I1.CounterValue = Nothing
        Me.UsrCnt_Demand_I1.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_Demand_I1.Name = "UsrCnt_Demand_I1"
        Me.UsrCnt_Demand_I1.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Demand_I1.TabIndex = 0
        Me.UsrCnt_Demand_I1.UnitName = "A"
        '
        'UsrCnt_Demand_I3
        '
        Me.UsrCnt_Demand_I3.AutoSize = True
        Me.UsrCnt_Demand_I3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_I3.CounterName = "I3 Demand"
        Me.UsrCnt_Demand_I3.CounterValue = Nothing
        Me.UsrCnt_Demand_I3.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_Demand_I3.Name = "UsrCnt_Demand_I3"
        Me.UsrCnt_Demand_I3.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Demand_I3.TabIndex = 19
        Me.UsrCnt_Demand_I3.UnitName = "A"
        '
        'UsrCnt_Demand_IAvg
        '
        Me.UsrCnt_Demand_IAvg.AutoSize = True
        Me.UsrCnt_Demand_IAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_IAvg.CounterName = "I Avrage Demand"
        Me.UsrCnt_Demand_IAvg.CounterValue = Nothing
        Me.UsrCnt_Demand_IAvg.Location = New System.Drawing.Point(3, 198)
        Me.UsrCnt_Demand_IAvg.Name = "UsrCnt_Demand_IAvg"
        Me.UsrCnt_Demand_IAvg.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Demand_IAvg.TabIndex = 19
        Me.UsrCnt_Demand_IAvg.UnitName = "A"
        '
        'UsrCnt_Demand_kW
        '
        Me.UsrCnt_Demand_kW.AutoSize = True
        Me.UsrCnt_Demand_kW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_kW.CounterName = "kW Demand"
        Me.UsrCnt_Demand_kW.CounterValue = Nothing
        Me.UsrCnt_Demand_kW.Location = New System.Drawing.Point(3, 263)
        Me.UsrCnt_Demand_kW.Name = "UsrCnt_Demand_kW"
        Me.UsrCnt_Demand_kW.Size = New System.Drawing.Size(249, 58)
        Me.UsrCnt_Demand_kW.TabIndex = 19
        Me.UsrCnt_Demand_kW.UnitName = "kW"
        '
        'UsrCnt_Demand_kVAr
        '
        Me.UsrCnt_Demand_kVAr.AutoSize = True
        Me.UsrCnt_Demand_kVAr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_kVAr.CounterName = "kVAr Demand"
        Me.UsrCnt_Demand_kVAr.CounterValue = Nothing
        Me.UsrCnt_Demand_kVAr.Location = New System.Drawing.Point(3, 327)
        Me.UsrCnt_Demand_kVAr.Name = "UsrCnt_Demand_kVAr"
        Me.UsrCnt_Demand_kVAr.Size = New System.Drawing.Size(249, 58)
        Me.UsrCnt_Demand_kVAr.TabIndex = 19
        Me.UsrCnt_Demand_kVAr.UnitName = "kVAr"
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Tomato
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label61.Location = New System.Drawing.Point(26, 24)
        Me.Label61.Margin = New System.Windows.Forms.Padding(3)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(255, 25)
        Me.Label61.TabIndex = 26
        Me.Label61.Text = "Demands"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Eventlog
        '
        Me.TabPg_Eventlog.Controls.Add(Me.Btn_WriteEventsToFile)
        Me.TabPg_Eventlog.Controls.Add(Me.Btn_ReadEventLogFromDevice)
        Me.TabPg_Eventlog.Controls.Add(Me.Dgv_Events)
        Me.TabPg_Eventlog.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Eventlog.Name = "TabPg_Eventlog"
        Me.TabPg_Eventlog.Size = New System.Drawing.Size(1228, 651)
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
        Me.Dgv_Events.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Events.Location = New System.Drawing.Point(15, 14)
        Me.Dgv_Events.Name = "Dgv_Events"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Events.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv_Events.RowTemplate.Height = 44
        Me.Dgv_Events.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Events.Size = New System.Drawing.Size(960, 484)
        Me.Dgv_Events.TabIndex = 0
        '
        'TabPg_DataLog
        '
        Me.TabPg_DataLog.Controls.Add(Me.Btn_WriteDataLogToFile)
        Me.TabPg_DataLog.Controls.Add(Me.Btn_ReadDataLogFromDevice)
        Me.TabPg_DataLog.Controls.Add(Me.Dgv_DataLog)
        Me.TabPg_DataLog.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_DataLog.Name = "TabPg_DataLog"
        Me.TabPg_DataLog.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_DataLog.TabIndex = 7
        Me.TabPg_DataLog.Text = "Data Log"
        Me.TabPg_DataLog.UseVisualStyleBackColor = True
        '
        'Btn_WriteDataLogToFile
        '
        Me.Btn_WriteDataLogToFile.Enabled = False
        Me.Btn_WriteDataLogToFile.Location = New System.Drawing.Point(181, 521)
        Me.Btn_WriteDataLogToFile.Name = "Btn_WriteDataLogToFile"
        Me.Btn_WriteDataLogToFile.Size = New System.Drawing.Size(147, 23)
        Me.Btn_WriteDataLogToFile.TabIndex = 3
        Me.Btn_WriteDataLogToFile.Text = "Write Log To File"
        Me.Btn_WriteDataLogToFile.UseVisualStyleBackColor = True
        '
        'Btn_ReadDataLogFromDevice
        '
        Me.Btn_ReadDataLogFromDevice.Enabled = False
        Me.Btn_ReadDataLogFromDevice.Location = New System.Drawing.Point(15, 521)
        Me.Btn_ReadDataLogFromDevice.Name = "Btn_ReadDataLogFromDevice"
        Me.Btn_ReadDataLogFromDevice.Size = New System.Drawing.Size(147, 23)
        Me.Btn_ReadDataLogFromDevice.TabIndex = 2
        Me.Btn_ReadDataLogFromDevice.Text = "Read Log From Device"
        Me.Btn_ReadDataLogFromDevice.UseVisualStyleBackColor = True
        '
        'Dgv_DataLog
        '
        Me.Dgv_DataLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_DataLog.Location = New System.Drawing.Point(15, 14)
        Me.Dgv_DataLog.Name = "Dgv_DataLog"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_DataLog.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv_DataLog.RowTemplate.Height = 44
        Me.Dgv_DataLog.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_DataLog.Size = New System.Drawing.Size(960, 484)
        Me.Dgv_DataLog.TabIndex = 1
        '
        'Pnl_Main
        '
        Me.Pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Main.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Main.Name = "Pnl_Main"
        Me.Pnl_Main.Size = New System.Drawing.Size(1236, 677)
        Me.Pnl_Main.TabIndex = 0
        '
        'Tmr_Scada
        '
        Me.Tmr_Scada.Interval = 500
        '
        'frmGlobalMain_410
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1496, 730)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Name = "frmGlobalMain_410"
        Me.Text = "Rainbow Plus DKM-409ProAT"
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
        Me.TblLytPnl_Main_P.ResumeLayout(False)
        Me.TblLytPnl_Main_Q.ResumeLayout(False)
        Me.TblLytPnl_Main_S.ResumeLayout(False)
        Me.TblLytPnl_Main_Pf.ResumeLayout(False)
        Me.TblLytPnl_Main_Cur.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtN.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtPh.ResumeLayout(False)
        Me.TblLytPnl_Main_FrqNCur.ResumeLayout(False)
        Me.TabPg_DigitalIO.ResumeLayout(False)
        Me.Panel_Output_1.ResumeLayout(False)
        Me.Panel_Input_1.ResumeLayout(False)
        Me.TabPg_Scope.ResumeLayout(False)
        Me.Grp_Harmonics_Channel_Selected.ResumeLayout(False)
        Me.Grp_Harmonics_Channel_Selected.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPg_Harmonics.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Chart_THD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPg_Alarms.ResumeLayout(False)
        Me.TabPg_Counters.ResumeLayout(False)
        Me.TabCnt_Counters.ResumeLayout(False)
        Me.TabPg_Cnt.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabPg_Mins.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TabPg_Demand.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPg_Eventlog.ResumeLayout(False)
        CType(Me.Dgv_Events, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPg_DataLog.ResumeLayout(False)
        CType(Me.Dgv_DataLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
