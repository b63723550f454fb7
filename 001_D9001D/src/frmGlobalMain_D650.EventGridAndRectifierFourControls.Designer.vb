Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Rec2_Cap_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec2_Val_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Cap_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec3_Val_Alarm As System.Windows.Forms.Label
    Friend WithEvents DtGrdVw_Event As System.Windows.Forms.DataGridView
    Friend WithEvents DtGrd_Col_EventNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Event As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_Battery_DOD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_BattChargeStage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_DCBusBarVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_BattBankTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AmbientTemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_BattBankCurr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_DCLoadCurr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AvBattCap As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_OnlineRectNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_MainsVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_MainsFreq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AvgDCOutVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_TotDCOutCurr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AvgOutPowerPercentage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AvgACInpVolt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_TotACInpCurr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_TotCapPow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_TotIndPow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AvgCapPowFactor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_AvgIndPowerFactor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_TotRealPow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_TotAppPow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtGrd_Col_MainsOnHoursCounter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPg_Rectifier4 As System.Windows.Forms.TabPage
    Friend WithEvents Lbl_Rec4_Cap_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_Alarm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_State As System.Windows.Forms.Label

    Friend WithEvents Lbl_Rec4_Counter2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel22 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UsrCnt_Rec4_PowOn As D9001D.usrCounter
    Friend WithEvents UsrCnt_Rec4_DCout As D9001D.usrCounter
    Friend WithEvents UsrCnt_Rec4_Opert As D9001D.usrCounter
    Friend WithEvents Lbl_Rec4_Counter1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel23 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UsrCnt_Rec4_Capc As D9001D.usrCounter
    Friend WithEvents UsrCnt_Rec4_ACinp As D9001D.usrCounter
    Friend WithEvents UsrCnt_Rec4_Indc As D9001D.usrCounter
    Friend WithEvents TableLayoutPanel24 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Nm_Rec4_Ntc3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_Rec4_Ntc1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_Rec4_Ntc2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Nm_Rec4_Fan As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Rec4_Ntc1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Rec4_Ntc2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Rec4_Fan As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Rec4_Ntc3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_NTC As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel25 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Rec4_Val_Sva As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_Sva As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_Qvar As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_Qvar As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_Pwatt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_Pwatt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_Cos As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_Cos As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_I_Irms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_I_Irms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Val_V_Vrms As System.Windows.Forms.Label
    Friend WithEvents Lbl_Rec4_Nm_V_Vrms As System.Windows.Forms.Label
End Class
End Namespace
