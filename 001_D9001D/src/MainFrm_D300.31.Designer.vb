Namespace D9001D
Partial Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChckBx_Cnfg_OpenWithLastMode As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_PriotToTransfer_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_PriorToTransfer_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_PriorToTransfer_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_PriorToTransfer_Tmr As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_CheckAutoNotReady As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EMailOnMainsChange As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_CheckUnitNotTested As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_UsrPgOutputs As System.Windows.Forms.TabPage
    Friend WithEvents TblLayout_UserOutputs As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Btn_UserOutputs_1 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_4 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_3 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_2 As System.Windows.Forms.Button
    Friend WithEvents PctBx_UserOutputs_2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents PctBx_UserOutputs_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_3 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_4 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_UserOutputs_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_4 As System.Windows.Forms.Label

    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Lbl_Cntrs_Cnt_No18 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No17 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No16 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No15 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No14 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKWh_str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Ind_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Cap_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_ExportedTotalKWh_str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelCounter_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKWh_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Ind_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Cap_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_ExportedTotalKWh_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelCounter_Val As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_FlCounters As System.Windows.Forms.GroupBox
    Friend WithEvents nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Eng_FuelVolumePerInputPulses As System.Windows.Forms.TrackBar
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents ChckBx_FuelCounterPulsesFromMPU As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_FuelVolumeUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents Label202 As System.Windows.Forms.Label
    Friend WithEvents Label203 As System.Windows.Forms.Label
    Friend WithEvents Label204 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLVltShd2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHVltShd2_ValLL As System.Windows.Forms.Label
End Class
End Namespace
