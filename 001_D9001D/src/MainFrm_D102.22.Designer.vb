Namespace D9001D
Partial Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_FlshRlyOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FlshRlyOn As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FlshRlyOn As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_AlrmRly As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_AlrmRly As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_AlrmRly As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FltHldOf_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FltHldOf As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FltHldOf As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FltHldOf As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mdl_FnctMisc As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_RvrsCTDir As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EmrBckUp As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_RemConEn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EngCntOnly As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_GprsGtWyEnb As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_ComCnfgWifi As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_Engine_CnpTemp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_F_CnpTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Val_C_CnpTemp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Engine_Cap_CnpTemp As System.Windows.Forms.Label
    Friend WithEvents TbPg_CntrsScd As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_Counters_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Cntrs_EngSrvToDay1_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr1_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkVarC_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkVarI_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkW_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngRunHr_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GensCrnk_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GensRun_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cap_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cap_Cnt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GensCrnk_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngRunHr_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkW_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkVarI_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GenTotkVarC_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr1_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToDay1_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_GensRun_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr3_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr2_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToDay2_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToDay3_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr2_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToDay2_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToHr3_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_EngSrvToDay3_Val As System.Windows.Forms.Label
    Friend WithEvents Btn_Rst_GenRun As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_EngSrv1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_GenkVArC As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_GenkVArI As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_GenkW As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_GenCrnk As System.Windows.Forms.Button

End Class
End Namespace
