' Holds form-level references to the combo boxes, labels, masked text boxes and a table layout
' panel used to configure individual digital inputs, numbered 21 to 28 and 32 to 36 here. Each
' input's settings are split across several controls whose names share a DigIN number and differ
' only by a middle segment such as Fnc, Smpl, IDly, Alrm, Cntc or Ltch. The fields are declared
' WithEvents, so handlers elsewhere in the partial class that name them in Handles clauses attach
' whenever a control is assigned to the field.
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.Serialization.Formatters.Binary
Imports MCP2210_HID_Ntv


Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

#Region "<<<Digital Inputs Module - Device Configuration Code >>>"

    ''' <summary>
    ''' The declarations are not in input or setting order, so find a given input's control by its
    ''' full name rather than by position. Assigning a different control to any WithEvents field
    ''' moves its Handles-bound handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN28 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN27 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The label fields carry the input number in their names, so each label can be matched to its
    ''' row of combo boxes by that number.
    ''' </summary>
    Friend WithEvents Lbl_DigINCnfg_No_IN28 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN27 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN27 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The Ext2 labels are declared WithEvents like the input controls, so any Handles clause
    ''' naming them binds the same way.
    ''' </summary>
    Friend WithEvents Lbl_DigINExt2Cnfg_Cap_LcdStr As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt2Cnfg_Cap_Fnc As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINExt2Cnfg_Cap_No As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN21 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN22 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN23 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN24 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN25 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigINCnfg_No_IN26 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_DigINCnfg_No_IN27 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN26 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigIN27 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN21 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN22 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN23 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Ltch_DigIN24 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN25 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN27 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN25 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A TableLayoutPanel places its children by row and column, so moving a control means changing
    ''' its cell rather than its coordinates.
    ''' </summary>
    Friend WithEvents TblLytPnl_DigINExt3Cnfg_Tbl As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' A MaskedTextBox limits typed characters to its Mask. Depending on TextMaskFormat, its Text
    ''' can include prompt or literal characters, so code that parses the value must allow for them.
    ''' </summary>
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN36 As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' For input 36 both a masked text box and several combo boxes are declared, so its
    ''' configuration spans both control kinds.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_Alrm_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN35 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_Smpl_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN34 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_Cntc_DigIN36 As System.Windows.Forms.ComboBox
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN33 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents CmbBx_Cnfg_IDly_DigIN36 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Input 32 is the lowest input number given a masked text box here. Any code that loops over
    ''' these fields by number must use this same range.
    ''' </summary>
    Friend WithEvents Mskd_TxtBx_Cnfg_DigIN32 As System.Windows.Forms.MaskedTextBox

#End Region

End Class
End Namespace
