Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Friend WithEvents UploadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lbl_Output_stt_12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_6 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Nm_BattGroupParams_Load As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_BattGroupParams_VBus As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Nm_DcParams_VBat3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_DcParams_VBat1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_DcParams_VBat2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_DcParams_Vtarget As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_DcParams_VBat1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_DcParams_VBat2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_DcParams_Vtarget As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_DcParams_VBat3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_OtherDcParamsVoltage As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_P1_P2 As System.Windows.Forms.Label
    Friend WithEvents TabPg_Rectifiers As System.Windows.Forms.TabPage
    Friend WithEvents Tab_ScadaRectifiers As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Rectifier1 As System.Windows.Forms.TabPage
End Class
End Namespace
