Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    Friend WithEvents Chk_Harmonics_I23 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I22 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectColor26 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor25 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor23 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor22 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor24 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor20 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor21 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor19 As System.Windows.Forms.Button
    Friend WithEvents Chk_Harmonics_I21 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectColor18 As System.Windows.Forms.Button
    Friend WithEvents Chk_Harmonics_I18 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I20 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I17 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I19 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I15 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I16 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I14 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I13 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectColor17 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor16 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor14 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor13 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor15 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor11 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor12 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectColor10 As System.Windows.Forms.Button
    Friend WithEvents Chk_Harmonics_I12 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectColor9 As System.Windows.Forms.Button
    Friend WithEvents Chk_Harmonics_I9 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I11 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I8 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I10 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I6 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I7 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I5 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Harmonics_I4 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_SelectTHDColor35 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor34 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor32 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor31 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor33 As System.Windows.Forms.Button
    Friend WithEvents Btn_SelectTHDColor29 As System.Windows.Forms.Button
End Class
End Namespace
