Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn_SelectTHDColor30 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor28 As System.Windows.Forms.Button
    Friend WithEvents Chk_THD_I30 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectTHDColor27 As System.Windows.Forms.Button
    Friend WithEvents Chk_THD_I27 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I29 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I26 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I28 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I24 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I25 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I23 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I22 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectTHDColor26 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor25 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor23 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor22 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor24 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor20 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor21 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor19 As System.Windows.Forms.Button
    Friend WithEvents Chk_THD_I21 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectTHDColor18 As System.Windows.Forms.Button
    Friend WithEvents Chk_THD_I18 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I20 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I17 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I19 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I15 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I16 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I14 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I13 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectTHDColor17 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor16 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor14 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor13 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor15 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor11 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor12 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor10 As System.Windows.Forms.Button
    Friend WithEvents Chk_THD_I12 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectTHDColor9 As System.Windows.Forms.Button
    Friend WithEvents Chk_THD_I9 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I11 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I8 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I10 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I6 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I7 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I5 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_THD_I4 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPg_Channels As System.Windows.Forms.TabPage
    Friend WithEvents TabCnt_Channels As System.Windows.Forms.TabControl
    Friend WithEvents TabPg_Channel1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Channel2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPg_Channel3 As System.Windows.Forms.TabPage
    Friend WithEvents TblLyoutPnl_Channel1_1 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
