' Declares the form's control fields for configuring digital inputs 29 through 36: combo boxes for
' each input, a label per input number, and eight caption labels whose names begin
' Lbl_DigINExt3Cnfg_Cap_. No controls are created, sized or placed here. Each field stays Nothing
' until other code in the partial class assigns it, so touching one earlier throws a
' NullReferenceException. Because every field is WithEvents, any Handles clause naming one follows
' whichever control the field currently holds.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each input from 36 down to 29 gets the same four boxes, Alrm, Smpl, Cntc and IDly, declared
    ''' in that order.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN35 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN35 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN35 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN35 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN33 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN33 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN33 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN33 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN30 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Ltch boxes are declared for inputs 29, 30 and 32 to 36, scattered through the list. No Ltch
    ''' field exists for input 31, so code that loops over inputs by building names must skip that
    ''' case.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN30 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Fnc boxes exist only for inputs 29 to 32, with the other three at the end of the class.
    ''' Inputs 33 to 36 have no Fnc field.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN35 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN34 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN29 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN33 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The eight caption labels are Smpl, IDly, Cntc, Alrm, Ltch, LcdStr, Fnc and No. LcdStr has no
    ''' matching combo box among these fields.
    ''' </summary>
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_Smpl As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN32 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_IDly As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_Cntc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_Alrm As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_Ltch As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_LcdStr As System.Windows.Forms.Label
    ''' <summary>
    ''' One number label is declared for each input from 29 to 36, interleaved with the caption
    ''' labels rather than in numeric order.
    ''' </summary>
    Friend WithEvents Lbl_DigINCnfg_No_IN31 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN30 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN29 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINExt3Cnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN32 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN33 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN34 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN35 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN36 As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a new control to any of these fields detaches Handles-based handlers from the old
    ''' control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN30 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN31 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN32 As System.Windows.Forms.ComboBox

End Class
End Namespace
