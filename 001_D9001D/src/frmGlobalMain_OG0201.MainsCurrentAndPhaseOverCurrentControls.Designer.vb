Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Mains_Nm_kVAr_V2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_kVAr_V1 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_Cur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_A_I3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A_I2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A_I1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_I3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_I2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_I1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_FrqNCur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_Cur As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_Q As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_P As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_PhtN As System.Windows.Forms.Label
    Friend WithEvents TabPg_Alarms As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_Alarm_Cap_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Wrn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Cap_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Alarm_Val_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A_IN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A_IN As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_Cur2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_A2_I3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A2_I2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A2_I1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A2_I3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A2_I2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A2_I1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_A2_IN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_A2_IN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Cap_Cur2 As System.Windows.Forms.Label
    Friend WithEvents TabPg_ProtectionFunc As System.Windows.Forms.TabPage
    Friend WithEvents TrVw_ProFunc As System.Windows.Forms.TreeView
    Friend WithEvents Pnl_ProtFunc As System.Windows.Forms.Panel
    Friend WithEvents Tab_ProtFunc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl5 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage17 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl6 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage20 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl7 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage23 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl8 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage26 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_PF_PhsOvCurr_Fnc_A As System.Windows.Forms.Label
    Friend WithEvents CmbBx_PF_PhsOvCurr_Fnc_A As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_PF_PhsOvCurr_CurrIn_A As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_PhO_CurrIN As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_PhO_CurrIN As System.Windows.Forms.TrackBar
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar6 As System.Windows.Forms.TrackBar
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
End Namespace
