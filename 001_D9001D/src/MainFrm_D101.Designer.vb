Namespace D9001D
Partial Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    Friend WithEvents SpltCntnr_Main As System.Windows.Forms.SplitContainer
    Friend WithEvents TbCntrl1_Main As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_ScadaMain As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ConfigMain As System.Windows.Forms.TabPage
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents TrVw_MainConfig As System.Windows.Forms.TreeView
    Friend WithEvents TbCntrl_AllViewScd As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_GenScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DigINScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DigOUTScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_AnINScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_AlarmScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EvntLogScd As System.Windows.Forms.TabPage


    Friend WithEvents Lbl_Gen_Cap_S As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_S As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_kVA_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kVA_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kVA_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVA_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVA_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVA_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_Q As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_Q As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_kVAr_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kVAr_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kVAr_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVAr_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVAr_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kVAr_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_P As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_P As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_kW_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kW_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_kW_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kW_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kW_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_kW_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_Cur As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_Cur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_A_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_A_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_A_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_A_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_A_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_A_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_PhtPh As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_PhtPh As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_V_L31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_V_L21 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_V_L12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_PhtN As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_PhtN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Cap_Pf As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Gen_Pf As System.Windows.Forms.TableLayoutPanel


End Class
End Namespace
