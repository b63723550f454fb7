Namespace D9001D
Partial Class MainFrmm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_VoltagePGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_VoltageGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GrBxCnt_SynchFrequencyGains As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FrequencyDGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FrequencyDGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FrequencyIGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FrequencyIGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FrequencyGGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FrequencyPGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_FrequencyPGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents trcBr_FrequencyGGain As System.Windows.Forms.TrackBar
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents nmUpDown_DwellTimeOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabCntrl_Scada_Input As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Input_1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Input_stt_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Input_2 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Input_stt_12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_10 As System.Windows.Forms.Label

End Class
End Namespace
