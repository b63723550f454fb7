Namespace D9001D
Partial Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    Friend WithEvents SpltCntnr_Main As System.Windows.Forms.SplitContainer
    Friend WithEvents TbCntrl1_Main As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_ScadaMain As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ConfigMain As System.Windows.Forms.TabPage

    Friend WithEvents TrVw_MainScd As System.Windows.Forms.TreeView
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel

    Friend WithEvents Btn_WrToFile As System.Windows.Forms.Button
    Friend WithEvents Btn_RdFrmFile As System.Windows.Forms.Button
    Friend WithEvents TrVw_MainConfig As System.Windows.Forms.TreeView

    Friend WithEvents TbCntrl_AllViewScd As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_MainsScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GenScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EngineScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DigINScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DigOUTScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_AnINScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_HarmScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_AlarmScd As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_EvntLogScd As System.Windows.Forms.TabPage


#Region "D710 Mains Scd"

    Friend WithEvents TblLytPnl_Main_PhtN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Cap_PhtN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtPh As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_PhtPh As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_L31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_L21 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_L12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_L31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_L13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_L12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_P As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_P As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_kW_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kW_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kW_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kW_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kW_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_Cur As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_Cur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_A_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_S As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_S As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_kVA_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVA_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVA_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVA_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_Q As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_Q As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_kVAr_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_kVAr_L1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_L3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_L2 As System.Windows.Forms.Label
#End Region


End Class
End Namespace
