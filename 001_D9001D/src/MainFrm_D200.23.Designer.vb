Namespace D9001D
Partial Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumUpDwn_Cnfg_SmtpPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents MskdTxtBx_Cnfg_EMailServer2 As System.Windows.Forms.MaskedTextBox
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
    Friend WithEvents Btn_Rst_AllCntrs As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_EngSrv2 As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_EngHrs3 As System.Windows.Forms.Button
    Friend WithEvents Lbl_Cntrs_Cap_Rst As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No12 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_RbwSrvrPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_RbwSrvrPort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_RbwSrvrPort2 As System.Windows.Forms.Label

End Class
End Namespace
