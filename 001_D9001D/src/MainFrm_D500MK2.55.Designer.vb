Namespace D9001D
Partial Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents lbl_UserOutputs_10 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_11 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_12 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_13 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_14 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_15 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_16 As System.Windows.Forms.Label
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Lbl_Cntrs_Cnt_No18 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No17 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No16 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No15 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No14 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKWh_str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Ind_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_MainsTotalKVArh_Cap_Str As System.Windows.Forms.Label
End Class
End Namespace
