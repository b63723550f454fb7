' Declares, as one part of a partial Windows Forms form, the fields that hold the form's controls:
' a split container, two tab controls with their pages, two tree views, a panel, two buttons, and
' six TableLayoutPanels. Each TableLayoutPanel is declared next to a caption label and to rows of
' name and value labels. Every field is Friend WithEvents, so other code in the assembly can reach
' the controls, and event handlers can attach through Handles clauses. The fields hold Nothing
' until a control instance is assigned to them, so any code that touches them must run after that
' assignment.
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When a WithEvents field is reassigned, handlers bound with Handles are detached from the old
    ''' control and attached to the new one, so swapping a control instance keeps its event wiring.
    ''' </summary>
    Friend WithEvents SpltCntnr_Main As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' TbCntrl1_Main goes with the two tab pages declared next. TbCntrl_AllViewScd below is a
    ''' separate tab control with nine pages of its own.
    ''' </summary>
    Friend WithEvents TbCntrl1_Main As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_ScadaMain As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ConfigMain As System.Windows.Forms.TabPage
    Friend WithEvents TrVw_MainScd As System.Windows.Forms.TreeView
    Friend WithEvents Pnl_MainConfig As System.Windows.Forms.Panel
    ''' <summary>
    ''' The two buttons are only declared here; what they do depends entirely on the handlers bound
    ''' to their events.
    ''' </summary>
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
    ''' <summary>
    ''' From here on, the fields repeat one layout per group: a Cap caption label, a
    ''' TableLayoutPanel, then Nm and Val labels with phase suffixes. This group and the next use
    ''' phase or phase-pair suffixes.
    ''' </summary>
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
    ''' <summary>
    ''' The P, Cur, S and Q groups repeat the same layout with kW, A, kVA and kVAr in their label
    ''' names, and each group has Val labels for L1 to L3.
    ''' </summary>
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
End Class
End Namespace
