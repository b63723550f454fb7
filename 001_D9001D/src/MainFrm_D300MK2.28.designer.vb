Namespace D9001D
Partial Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn_Pnl_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Auto As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Stop As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Test As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_Run As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Gnrl_KeyBrd As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Pnl_MC As System.Windows.Forms.Button
    Friend WithEvents Btn_Pnl_GC As System.Windows.Forms.Button
    Friend WithEvents PctrBx_Lcd As System.Windows.Forms.PictureBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents PctrBx_SnglLine As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_PnlBtn_Stop As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Auto As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Run As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Test As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Gens As System.Windows.Forms.Label
    Friend WithEvents Lbl_PnlBtn_Mains As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_DaySrv1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_HrsSrv1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_RunHrs As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_DaySrv2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_HrsSrv2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_DaySrv2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_HrsSrv2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_DaySrv1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_HrsSrv1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_RunHrs As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_DaySrv3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Val_HrsSrv3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_DaySrv3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlEng_Cap_HrsSrv3 As System.Windows.Forms.Label
    Friend WithEvents PctrBx_MnsIcn As System.Windows.Forms.PictureBox
    Friend WithEvents PctrBx_AlrmIcn As System.Windows.Forms.PictureBox
    Friend WithEvents PctrBx_EngIcn As System.Windows.Forms.PictureBox
    Friend WithEvents PctrBx_GnsIcn As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_GnrlGens_Val_TotkWh As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_TotkWh As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_V_L1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_Hz_NA As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_V_L2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_V_L3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_kVA_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Nm_V_L1L2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlGens_Val_kVAr_Tot As System.Windows.Forms.Label
End Class
End Namespace
