Namespace D9001D
Partial Class MainFrm_D710
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents TbPg_UsrPgScd As System.Windows.Forms.TabPage
    Friend WithEvents TblLytPnl_UsrPg_Tbl As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_UsrPg_Prm_Val12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Cap_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Cap_Prm As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN12 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Scd_UsrPg_Prm12 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm11 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm10 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm9 As System.Windows.Forms.ComboBox
End Class
End Namespace
