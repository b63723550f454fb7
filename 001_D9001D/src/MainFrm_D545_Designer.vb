' Declares the control fields of a Windows Forms form for configuring digital inputs: caption
' labels, input-number labels, one tab page and per-input combo boxes. Because the fields are
' WithEvents, any Handles clause in this class is attached when a control is assigned to the field
' and moved to the new control if the field is reassigned. Friend makes every field readable and
' replaceable from anywhere in the same assembly.
Namespace D9001D
Partial Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field stays Nothing until a Label is assigned to it, so a handler bound through Handles
    ''' has no control to listen to before then.
    ''' </summary>
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Smpl As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_IDly As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Cntc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Swtc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Alrm As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Ltch As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_LcdStr As System.Windows.Forms.Label
    ''' <summary>
    ''' The input-number labels are declared as IN3, IN2, IN1 and then IN4 to IN6; declaration order
    ''' has no effect on layout or z-order, which follow the order controls are added to a
    ''' container.
    ''' </summary>
    Friend WithEvents Lbl_DigINCnfg_No_IN3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINStd1Cnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN4 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN6 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage appears only after it is added to a TabControl's TabPages, and controls show on it
    ''' only once they are in its Controls collection.
    ''' </summary>
    Friend WithEvents TbPg_DigINExt1Cnfg As System.Windows.Forms.TabPage
    ''' <summary>
    ''' From DigIN20 down to DigIN15, each input has Alrm, Smpl, Cntc and IDly combo boxes, declared
    ''' in that order.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN20 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN20 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN20 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN20 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN19 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN19 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN19 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN19 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN18 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN18 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN18 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN18 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN17 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN17 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN17 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN17 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN16 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN16 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN16 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN16 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN15 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN15 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN15 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN15 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Renaming any of these fields breaks, at compile time, every Handles clause that names it.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN14 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN14 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN14 As System.Windows.Forms.ComboBox
End Class
End Namespace
