Namespace D9001D
Partial Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    Friend WithEvents Btn_InputFlag_5 As System.Windows.Forms.Button
    Friend WithEvents Btn_InputFlag_3 As System.Windows.Forms.Button
    Friend WithEvents Btn_InputFlag_4 As System.Windows.Forms.Button
    Friend WithEvents Btn_InputFlag_2 As System.Windows.Forms.Button
    Friend WithEvents Btn_InputFlag_1 As System.Windows.Forms.Button
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents PctBx_InputFlag_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_InputFlag_3 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_InputFlag_4 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_InputFlag_5 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_InputFlag_6 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_InputFlag_7 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_InputFlag_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_InputFlag_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_InputFlag_4 As System.Windows.Forms.Label
    Friend WithEvents lbl_InputFlag_5 As System.Windows.Forms.Label
    Friend WithEvents lbl_InputFlag_6 As System.Windows.Forms.Label
    Friend WithEvents lbl_InputFlag_7 As System.Windows.Forms.Label
    Friend WithEvents TbPg_Time As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_Time As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_LclTmZn_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_LclTmZn As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_LclTmZn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Tm_LclTmZn As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Time_RTC_Calib As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Time_RTC_Calib As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Time_RTC_Calib As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Time_UnsuccessfulMessageSending As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Time_MessageOverTimeAsync_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Time_MessageOverTimeAsync As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Time_MessageOverTimeAsync As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Time_MessageOverTimeAsync As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_MessageOverTimeSync_Unt As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Time_MessageOverTimeSync As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Time_MessageOverTimeSync As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Time_MessageOverTimeSync As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_UnsuccessSendingTryPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Time_UnsuccessSendingTryPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Time_UnsuccessSendingTryPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Time_UnsuccessSendingTryPeriod As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Time_UnsuccessSendingNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Time_UnsuccessSendingNumber As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Time_UnsuccessSendingNumber As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_ReadyStateSendingPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Time_ReadyStateSendingPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Time_ReadyStateSendingPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Time_ReadyStateSendingPeriod As System.Windows.Forms.Label
    Friend WithEvents TbPg_Relays As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Relay1 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_Relay1_Address As System.Windows.Forms.Label

End Class
End Namespace
