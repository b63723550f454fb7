' Declares, as Friend WithEvents fields in one part of a partial Windows Forms class, the controls
' of a device configuration screen: per-day weekly schedule lists with bulk buttons, a time
' adjustment group, miscellaneous function check boxes, an e-mail tab and a ping period setting.
' Because the fields are WithEvents, any method in the class with a Handles clause naming one of
' them receives that control's events, and assigning a new control to a field moves those handlers
' to it. Option Strict Off allows late binding and implicit narrowing conversions in this file.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A bulk button and a day list are linked only by code that names both fields, because these
    ''' declarations alone create no link between them.
    ''' </summary>
    Friend WithEvents Btn_Schdl_FriAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_ThuAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_WedAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_TueAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_MonAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_MonAllOn As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Cnfg_Mdl_WklySch As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' One CheckedListBox is declared for each weekday, and each is paired by name with a Label
    ''' field declared below.
    ''' </summary>
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Sun As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Sat As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Fri As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Thu As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Wed As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Tue As System.Windows.Forms.CheckedListBox
    Friend WithEvents Lbl_Cnfg_WklySch_Mon As System.Windows.Forms.Label
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Mon As System.Windows.Forms.CheckedListBox
    Friend WithEvents Lbl_Cnfg_WklySch_Sat As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Fri As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Sun As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Thu As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Wed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Tue As System.Windows.Forms.Label
    Friend WithEvents TbPg_DevCnfgTime As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeAdj As System.Windows.Forms.GroupBox
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton
    Friend WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Friend WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents GrpBx_Cnfg_Mdl_FnctMisc As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_RvrsCTDir As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EmrBckUp As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_RemConEn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EngCntOnly As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_AnctrMd As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_WebPrgrm As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_GprsGtWyEnb As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EthrntGtwyEnb As System.Windows.Forms.CheckBox
    Friend WithEvents TbPg_ComCnfgEmail As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_EMail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_EMailAtA3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAtA2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each numbered e-mail address is split across an a and a b MaskedTextBox, with a Label field
    ''' between them. The Text of a MaskedTextBox may include or leave out prompt and literal
    ''' characters, depending on its TextMaskFormat.
    ''' </summary>
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EMailAdrs3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs2 As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_EMailOnIPChng As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_EMailAtA1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs1 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1a As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' NumericUpDown.Value is Decimal while TrackBar.Value is Integer, so copying between these two
    ''' ping period controls needs a conversion, which Option Strict Off lets happen implicitly. A
    ''' TrackBar throws ArgumentOutOfRangeException when given a value outside its Minimum to
    ''' Maximum range.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_PingPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_PingPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_PingPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_PingPeriod As System.Windows.Forms.Label
End Class
End Namespace
