Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports System.IO.Ports

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports System.DateTime
Imports System.Convert
Imports System.Math
Imports System.Management
Imports System.Runtime.Serialization.Formatters.Binary
Imports D9001D.ClassModem
Imports D9001D.ClassRS485

Namespace D9001D
Partial Public Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm_DKM450))
        '
        'TlStrpLbl4_ConSts
        '
        Me.TlStrpLbl4_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl4_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl4_ConSts.Name = "TlStrpLbl4_ConSts"
        Me.TlStrpLbl4_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_ConSts
        '
        Me.TlStrpLbl1_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl1_ConSts.Name = "TlStrpLbl1_ConSts"
        Me.TlStrpLbl1_ConSts.Size = New System.Drawing.Size(19, 22)
        Me.TlStrpLbl1_ConSts.Text = "Rx"
        Me.TlStrpLbl1_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpLbl1_DeviceID
        '
        Me.TlStrpLbl1_DeviceID.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpLbl1_DeviceID.AutoSize = False
        Me.TlStrpLbl1_DeviceID.Name = "TlStrpLbl1_DeviceID"
        Me.TlStrpLbl1_DeviceID.Size = New System.Drawing.Size(300, 22)
        Me.TlStrpLbl1_DeviceID.Text = "Device ID :"
        Me.TlStrpLbl1_DeviceID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr4
        '
        Me.TlStrpSprtr4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpSprtr4.Name = "TlStrpSprtr4"
        Me.TlStrpSprtr4.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpPrgrssBr
        '
        Me.TlStrpPrgrssBr.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpPrgrssBr.AutoSize = False
        Me.TlStrpPrgrssBr.Name = "TlStrpPrgrssBr"
        Me.TlStrpPrgrssBr.Size = New System.Drawing.Size(Me.MBPollTimeMin, 20)
        Me.TlStrpPrgrssBr.Step = 1
        Me.TlStrpPrgrssBr.Visible = False
        '
        'TlStrpLbl2_ConSts
        '
        Me.TlStrpLbl2_ConSts.AutoSize = False
        Me.TlStrpLbl2_ConSts.BackColor = System.Drawing.Color.Transparent
        Me.TlStrpLbl2_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl2_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl2_ConSts.Name = "TlStrpLbl2_ConSts"
        Me.TlStrpLbl2_ConSts.Size = New System.Drawing.Size(12, 12)
        Me.TlStrpLbl2_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr1
        '
        Me.TlStrpSprtr1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.TlStrpSprtr1.Name = "TlStrpSprtr1"
        Me.TlStrpSprtr1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl_CnctType
        '
        Me.TlStrpLbl_CnctType.AutoSize = False
        Me.TlStrpLbl_CnctType.BackColor = System.Drawing.Color.Transparent
        Me.TlStrpLbl_CnctType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl_CnctType.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl_CnctType.Name = "TlStrpLbl_CnctType"
        Me.TlStrpLbl_CnctType.Size = New System.Drawing.Size(25, 22)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_DataSts
        '
        Me.TlStrpLbl1_DataSts.AutoSize = False
        Me.TlStrpLbl1_DataSts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TlStrpLbl1_DataSts.Name = "TlStrpLbl1_DataSts"
        Me.TlStrpLbl1_DataSts.Size = New System.Drawing.Size(188, 22)
        Me.TlStrpLbl1_DataSts.Text = "No Connections             "
        Me.TlStrpLbl1_DataSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrp_ReadState
        '
        Me.TlStrp_ReadState.AutoSize = False
        Me.TlStrp_ReadState.Name = "TlStrp_ReadState"
        Me.TlStrp_ReadState.Size = New System.Drawing.Size(180, 22)
        '
        'MainFrm_DKM450
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1008, 507)
        Me.Controls.Add(Me.SpltCntnr_Main)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 545)
        Me.Name = "MainFrm_DKM450"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rainbow Plus"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SpltCntnr_Main.Panel1.ResumeLayout(False)
        Me.SpltCntnr_Main.Panel2.ResumeLayout(False)
        CType(Me.SpltCntnr_Main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SpltCntnr_Main.ResumeLayout(False)
        Me.Pnl_MainConfig.ResumeLayout(False)
        Me.Pnl_MainConfig.PerformLayout()
        Me.TbCntrl_MainsCnfg.ResumeLayout(False)
        Me.TbPg_Test.ResumeLayout(False)
        Me.TbCntrl_Test.ResumeLayout(False)
        Me.TbPg_RTC_Test.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mdl_TimeGet.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.ResumeLayout(False)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ResumeLayout(False)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.PerformLayout()
        Me.TbPg_DigInpOut_Test.ResumeLayout(False)
        Me.Panel_DigInpTestCntr.ResumeLayout(False)
        Me.TblLytPnl_Gen_FrqNCur.ResumeLayout(False)
        Me.Panel_Output_1.ResumeLayout(False)
        CType(Me.PctBx_DigOutputs_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Input_1.ResumeLayout(False)
        CType(Me.PctBx_DigInputs_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctBx_DigInputs_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_Modem_Test.ResumeLayout(False)
        Me.Panel_ModemSendCntr.ResumeLayout(False)
        Me.TblLytPnl_Engine_BatV.ResumeLayout(False)
        Me.Panel_Modem2TestCntr.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel_Modem1TestCntr.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GrpBx_Test_Modem.ResumeLayout(False)
        Me.GrpBx_Test_Modem.PerformLayout()
        Me.TbPg_RS485_Test.ResumeLayout(False)
        Me.Panel_RS485TestCntr.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GrpBx_Test_RS485.ResumeLayout(False)
        Me.GrpBx_Test_RS485.PerformLayout()
        Me.TbPg_Communication.ResumeLayout(False)
        Me.TbCntrl_Communication.ResumeLayout(False)
        Me.TbPg_Comm_Server.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_NorbetecSrvrPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_Srvr2Port2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_Srvr2Port1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr1.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_Srvr1Port2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_Srvr1Port1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_Comm_SNTP.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_SNTP2.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_SNTP2.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_Snmp2Port1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Cnfg_Comm_SNTP1.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_SNTP1.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_Snmp1Port1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_Comm_APN.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_APN2.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_APN2.PerformLayout()
        Me.GrpBx_Cnfg_Comm_APN1.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_APN1.PerformLayout()
        Me.TbPg_InpFlag.ResumeLayout(False)
        Me.TblLayout_InputFlags.ResumeLayout(False)
        CType(Me.PctBx_InputFlag_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctBx_InputFlag_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctBx_InputFlag_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctBx_InputFlag_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctBx_InputFlag_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctBx_InputFlag_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctBx_InputFlag_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PctBx_InputFlag_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_Time.ResumeLayout(False)
        Me.GrpBx_Time_UnsuccessfulMessageSending.ResumeLayout(False)
        Me.GrpBx_Time_UnsuccessfulMessageSending.PerformLayout()
        CType(Me.NumUpDwn_Time_UnsuccessSendingTryPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Time_UnsuccessSendingTryPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Time_UnsuccessSendingNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Time_UnsuccessSendingNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Cnfg_Mdl_Time.ResumeLayout(False)
        Me.GrpBx_Cnfg_Mdl_Time.PerformLayout()
        CType(Me.NumUpDwn_Time_ReadyStateSendingPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Time_ReadyStateSendingPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Time_MessageOverTimeAsync, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Time_MessageOverTimeAsync, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Time_MessageOverTimeSync, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Time_MessageOverTimeSync, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Time_RTC_Calib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Time_RTC_Calib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_Cnfg_LclTmZn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_LclTmZn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbPg_Relays.ResumeLayout(False)
        Me.GrpBx_Relay4.ResumeLayout(False)
        Me.GrpBx_Relay4.PerformLayout()
        Me.GrpBx_Relay3.ResumeLayout(False)
        Me.GrpBx_Relay3.PerformLayout()
        Me.GrpBx_Relay2.ResumeLayout(False)
        Me.GrpBx_Relay2.PerformLayout()
        Me.GrpBx_Relay1.ResumeLayout(False)
        Me.GrpBx_Relay1.PerformLayout()
        Me.TbPg_Additional.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_SerialNumber.ResumeLayout(False)
        Me.GrpBx_Cnfg_Comm_SerialNumber.PerformLayout()
        Me.GrpBx_GBox.ResumeLayout(False)
        Me.GrpBx_GBox.PerformLayout()
        CType(Me.NumUpDwn_Cnfg_GBox_CityPlate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Cnfg_GBox_RestartPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnStrp_Main.ResumeLayout(False)
        Me.MnStrp_Main.PerformLayout()
        Me.TlStrp_MainBot.ResumeLayout(False)
        Me.TlStrp_MainBot.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
