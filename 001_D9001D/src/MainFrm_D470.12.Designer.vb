Namespace D9001D
Partial Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Lbl_PnlBtn_Stop As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Run As System.Windows.Forms.Label
    Friend WithEvents PctrBx_AlrmIcn As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_GnrlInp_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L2L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_V_L3L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Gens As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Mains As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Alrms As System.Windows.Forms.Label
    Friend WithEvents TlStrpLbl_CnctType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl3_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl4_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl5_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TlStrpLbl6_ConSts As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TbPg_ElcCnfgTHD As System.Windows.Forms.TabPage
    Friend WithEvents TrckBr_Cnfg_BckLghOffTmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_BckLghOffTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_BckLghOffTmr As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_BckLghOffTmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TbPg_DevCnfgDataLog As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_DtLog_Period As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_DtLogPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_DtLogPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_DtLogPeriod As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DtLogPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UploadLogoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabCntrl_Scada_Input As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Input_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Input_stt_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents TabCntrl_Scada_Output As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Output_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Output_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_2 As System.Windows.Forms.Label

End Class
End Namespace
