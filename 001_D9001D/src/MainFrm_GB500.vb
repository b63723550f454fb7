' Declares, as one part of a partial Windows Forms main-form class, the control fields for a block
' of buttons and numbered labels, two numeric up-down inputs and a tab page with a table of
' numbered rows, value labels and combo boxes. Every field is Friend WithEvents, so any code in
' the same assembly can reach it. Methods with Handles clauses bind to the field rather than to a
' control instance. Each field stays Nothing until a control is assigned to it, so touching one
' before that raises a NullReferenceException.
Namespace D9001D

Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "3.43.24 General Item Declarations"

    ''' <summary>
    ''' Because these buttons are WithEvents fields, assigning a different Button to one of them
    ''' detaches its Handles-bound handlers from the old button and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Btn_Rst_GenkVArC As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_GenkVArI As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_GenkW As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_GenCrnk As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_AllCntrs As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_EngSrv2 As System.Windows.Forms.Button
    Friend WithEvents Btn_Rst_EngHrs3 As System.Windows.Forms.Button
    Friend WithEvents Lbl_Cntrs_Cap_Rst As System.Windows.Forms.Label
    ''' <summary>
    ''' Twelve labels follow, numbered 1 to 12, with one caption label declared between the fifth
    ''' and sixth.
    ''' </summary>
    Friend WithEvents Lbl_Cntrs_Cnt_No1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_Cnt_No12 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown holds a Decimal Value that is kept within its Minimum and Maximum, so code
    ''' reading it as a port number must convert it, for example with CInt.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_RbwSrvrPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_RbwSrvrPort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_RbwSrvrPort2 As System.Windows.Forms.Label
    Friend WithEvents TbPg_UsrPgScd As System.Windows.Forms.TabPage
    ''' <summary>
    ''' TableLayoutPanel places each child in a row and column cell, so the number labels, value
    ''' labels and combo boxes below only line up once they are added to its Controls collection.
    ''' </summary>
    Friend WithEvents TblLytPnl_UsrPg_Tbl As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The value labels are declared from 12 down to 1; the order of declaration does not affect
    ''' their layout.
    ''' </summary>
    Friend WithEvents Lbl_UsrPg_Prm_Val12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Prm_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Cap_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Cap_Prm As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN9 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_UsrPg_No_IN12 As System.Windows.Forms.Label
    ''' <summary>
    ''' This region declares the combo boxes only for indices 12 down to 9.
    ''' </summary>
    Friend WithEvents CmbBx_Scd_UsrPg_Prm12 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm11 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm10 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm9 As System.Windows.Forms.ComboBox

#End Region


End Class

End Namespace
