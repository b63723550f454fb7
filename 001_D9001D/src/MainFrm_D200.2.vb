' Declares the Windows Forms controls of the MainFrm_D200 form as fields: those of the
' TbPg_UsrPgScd tab page, the TblLytPnl_Engine_ChrgV panel, a ToolStripLabel and the TbPg_General
' tab page. Each field is Friend WithEvents. Code anywhere in the assembly can reach it. A method
' with a Handles clause naming it is attached to whatever control is assigned to it and is moved
' over when the field is reassigned. No control is created or placed here, so each field stays
' Nothing until it is assigned.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Windows.Forms


Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits Form

#Region "Declaration / Definition of Objects for the Graphical User Interface used in UserPage"
#Region "UserPage"
    ''' <summary>
    ''' Adding the table panel to this page's Controls collection is what puts the panel and its
    ''' labels and combo boxes on this tab.
    ''' </summary>
    Friend WithEvents TbPg_UsrPgScd As TabPage
    Friend WithEvents TblLytPnl_UsrPg_Tbl As TableLayoutPanel
    ''' <summary>
    ''' The order of these declarations has no effect on layout. Where a control appears depends on
    ''' its cell in the TableLayoutPanel or its position.
    ''' </summary>
    Friend WithEvents Lbl_UsrPg_Prm_Val12 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val11 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val10 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val9 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val8 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val7 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val6 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val5 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val4 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val3 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val2 As Label
    Friend WithEvents Lbl_UsrPg_Prm_Val1 As Label
    Friend WithEvents Lbl_UsrPg_Cap_Val As Label
    ''' <summary>
    ''' The No_IN labels run from 1 to 12, matching the twelve Prm_Val labels and twelve combo
    ''' boxes, so a row index can pair them.
    ''' </summary>
    Friend WithEvents Lbl_UsrPg_No_IN3 As Label
    Friend WithEvents Lbl_UsrPg_No_IN2 As Label
    Friend WithEvents Lbl_UsrPg_No_IN1 As Label
    Friend WithEvents Lbl_UsrPg_Cap_Prm As Label
    Friend WithEvents Lbl_UsrPg_Cap_No As Label
    Friend WithEvents Lbl_UsrPg_No_IN4 As Label
    Friend WithEvents Lbl_UsrPg_No_IN5 As Label
    Friend WithEvents Lbl_UsrPg_No_IN6 As Label
    Friend WithEvents Lbl_UsrPg_No_IN7 As Label
    Friend WithEvents Lbl_UsrPg_No_IN8 As Label
    Friend WithEvents Lbl_UsrPg_No_IN9 As Label
    Friend WithEvents Lbl_UsrPg_No_IN10 As Label
    Friend WithEvents Lbl_UsrPg_No_IN11 As Label
    Friend WithEvents Lbl_UsrPg_No_IN12 As Label
    ''' <summary>
    ''' Each combo box shows no entries until items are added or a DataSource is set.
    ''' </summary>
    Friend WithEvents CmbBx_Scd_UsrPg_Prm12 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm11 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm10 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm9 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm8 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm7 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm6 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm5 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm4 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm3 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm2 As ComboBox
    Friend WithEvents CmbBx_Scd_UsrPg_Prm1 As ComboBox
#End Region '"UsrPg"
#End Region '"Definition of Objects of GUI"
#Region "Reg_Addr 3*_33:"
    '===========================================================================================
    ' 3*_33: 
#Region "TblLstPnl_EngineChrgV"
    Friend WithEvents TblLytPnl_Engine_ChrgV As TableLayoutPanel
    Friend WithEvents Lbl_Engine_Val_V_ChrgV As Label
    Friend WithEvents Lbl_Engine_Cap_ChrgV As Label
#End Region '"TblLstPnl_EngineChrgV"
#End Region

#Region "Connection Status"
    ''' <summary>
    ''' A ToolStripLabel shows its text only after it is added to a ToolStrip's Items.
    ''' </summary>
    Friend WithEvents TlStrpLbl2_ConSts As ToolStripLabel
#End Region
#Region "TbPg_General"
    Friend WithEvents TbPg_General As TabPage
    Friend WithEvents GrpBx_Gnrl_Mains As GroupBox
    Friend WithEvents Lbl_GnrlMains_Val_V_L3L1 As Label
    Friend WithEvents Lbl_GnrlMains_Val_V_L2L3 As Label
    Friend WithEvents Lbl_GnrlMains_Val_V_L1L2 As Label
    Friend WithEvents Lbl_GnrlMains_Nm_V_L3L1 As Label
    Friend WithEvents Lbl_GnrlMains_Nm_V_L2L3 As Label
    Friend WithEvents Lbl_GnrlMains_Nm_V_L1L2 As Label
    Friend WithEvents Lbl_GnrlMains_Val_V_L3N As Label
    Friend WithEvents Lbl_GnrlMains_Val_V_L2N As Label
#End Region '"TbPg_General"
End Class
End Namespace
