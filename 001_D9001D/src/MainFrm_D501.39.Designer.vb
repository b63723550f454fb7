Namespace D9001D
Partial Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    Friend WithEvents ChckBx_Cnfg_EMailOnMainsChange As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_UsrPgOutputs As System.Windows.Forms.TabPage
    Friend WithEvents TblLayout_UserOutputs As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Btn_UserOutputs_1 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_16 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_4 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_3 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_2 As System.Windows.Forms.Button
    Friend WithEvents PctBx_UserOutputs_2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Btn_UserOutputs_15 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_14 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_13 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_12 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_11 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_10 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_9 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_8 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_7 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_6 As System.Windows.Forms.Button
    Friend WithEvents Btn_UserOutputs_5 As System.Windows.Forms.Button
    Friend WithEvents PctBx_UserOutputs_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_3 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_4 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_5 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_6 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_7 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_8 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_9 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_10 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_11 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_12 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_13 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_14 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_15 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_UserOutputs_16 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_UserOutputs_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_4 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_5 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_6 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_7 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_8 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_9 As System.Windows.Forms.Label
End Class
End Namespace
