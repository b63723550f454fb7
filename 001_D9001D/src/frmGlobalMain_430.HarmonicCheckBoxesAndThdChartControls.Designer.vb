Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn_SelectColor7 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor5 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor4 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor6 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor3 As System.Windows.Forms.Button
    Friend WithEvents Chk_Harmonics_I3 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_U31 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I2 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_U23 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I1 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_U12 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPg_Harmonics As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_SelectTHDColor8 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor7 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor5 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor4 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor6 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor2 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor3 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor1 As System.Windows.Forms.Button
    Friend WithEvents Chk_THD_I3 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectTHDColor As System.Windows.Forms.Button
    Friend WithEvents Chk_THD_U31 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I2 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_ReadHarmonics2 As System.Windows.Forms.Button
    Friend WithEvents Chk_THD_U23 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I1 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_V3 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_U12 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_V2 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_V1 As System.Windows.Forms.CheckBox
    Friend WithEvents Chart_THD As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Btn_THD_Scl_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_THD_Scl_Up As System.Windows.Forms.Button
    Friend WithEvents Btn_Scope_Scl_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_Scope_Scl_Up As System.Windows.Forms.Button
    Friend WithEvents TblLytPnl_Main_PhtN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_V1N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V3N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V2N As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Nm_V_V1N As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Main_PhtPh As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Mains_Val_V_U31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mains_Val_V_U23 As System.Windows.Forms.Label
End Class
End Namespace
