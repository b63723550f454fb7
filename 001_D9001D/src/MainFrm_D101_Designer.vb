' Declares, as Friend fields of the Form-derived partial class MainFrm_D101, the controls of a
' configuration screen: a weekly schedule list with weekday labels, time zone and time adjustment
' group boxes, status label rows for outputs 4 and 5 and inputs 5 and 6, setting combo boxes for
' input channels 05 and 06 and output channels 04 and 05, and three tab pages. Declaring a field
' does not create its control, so each field stays Nothing until an instance is assigned to it.
Namespace D9001D
Partial Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields are declared WithEvents so that any method of this class can bind to a control
    ''' through a Handles clause. Renaming a field breaks every such clause at compile time.
    ''' </summary>
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Mon As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' The order of these declarations does not decide where the labels appear, because Windows
    ''' Forms places controls by their Controls collection and layout properties.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_WklySch_Sat As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Fri As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Sun As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Thu As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Wed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Tue As System.Windows.Forms.Label
    ''' <summary>
    ''' A GroupBox only draws a captioned border around the controls added to its own Controls
    ''' collection.
    ''' </summary>
    Friend WithEvents GrpBx_Cnfg_Mdl_LclTmZn As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_LclTmZn_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Tm_LclTmZn As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeAdj As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A TableLayoutPanel arranges the controls placed in it in row and column cells.
    ''' </summary>
    Friend WithEvents TblLytPnl_Cnfg_Gnrl_Time_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Friend WithEvents ChckBx_Cnfg_EvntPrdc As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each status row is a triplet of labels (No, fnc, stt) that share a numeric suffix, such as
    ''' _4 and _5.
    ''' </summary>
    Friend WithEvents Lbl_Output_stt_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_No_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT4 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 while no item is selected.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT04 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigOUTCnfg_No_OUT5 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT05 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Channel 06 below declares the same six suffixed combo boxes and a masked text box, so code
    ''' that picks fields by suffix finds a match for each.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN05 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A MaskedTextBox accepts only input that fits its Mask property.
    ''' </summary>
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN05 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN06 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN06 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_5 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the only DigIN01 field in this list.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN01 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Swtc As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage is shown only after it is added to a TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents TbPg_ComCnfgEmail As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ComCnfgRS485 As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_ComCnfgWifi As System.Windows.Forms.TabPage
End Class
End Namespace
