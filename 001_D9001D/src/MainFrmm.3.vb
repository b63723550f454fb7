' Declares, as part of the main form, the control fields behind two tab pages of the device
' configuration menu: a timer tab and an exercise tab. Nothing here creates, positions or reads
' the controls. Each field stays Nothing until an instance is assigned to it, so code that touches
' a control before that assignment throws a NullReferenceException. The timer tab mixes on/off
' check boxes with numeric settings, and the exercise tab groups its inputs into numbered schedule
' slots.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Dev Config Menu"

#Region "Config Timer Tab"
    ''' <summary>
    ''' WithEvents means a Handles clause anywhere in this partial class stays attached when the
    ''' field is reassigned. The handler moves to the new control instance.
    ''' </summary>
    Friend WithEvents ChckBx_Cnfg_BzrEnb As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These check boxes hold yes/no options only; their checked state is the single value each
    ''' carries.
    ''' </summary>
    Friend WithEvents ChckBx_Cnfg_WrnBfrStrt As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_OilPrsSwPr As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_LtchAllWrn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_DlydSimMain As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The TabPage and GroupBox fields are containers, and the inputs declared after them belong to
    ''' this tab's group.
    ''' </summary>
    Friend WithEvents TbPg_DevCnfgTmr As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_AlrmTmr As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_FlshRlyOff_Unt As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend lets any code in the assembly read or replace these controls, not only this form.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_FlshRlyOff As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Each numeric timer setting uses four fields sharing one name stem: a caption label, a track
    ''' bar, a numeric up-down and a unit label. The stems here are FlshRlyOff, FlshRlyOn, AlrmRly
    ''' and FltHldOf.
    ''' </summary>
    Friend WithEvents TrckBr_Cnfg_FlshRlyOff As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FlshRlyOff As System.Windows.Forms.Label
    ''' <summary>
    ''' This check box is declared among the numeric groups. Field declaration order does not decide
    ''' where a control appears on screen or in which order it is added to its container.
    ''' </summary>
    Friend WithEvents ChckBx_Cnfg_IntAlrmRly As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_FlshRlyOn_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_AlrmRly_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FlshRlyOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FlshRlyOn As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FlshRlyOn As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_AlrmRly As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_AlrmRly As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_AlrmRly As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FltHldOf_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FltHldOf As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FltHldOf As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FltHldOf As System.Windows.Forms.Label
#End Region

#Region "Config Exer Tab"
    Friend WithEvents TbPg_DevCnfgExc As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_Exrc As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The load and enable check boxes, and the period combo with its label, stand outside the
    ''' numbered slots and carry no digit suffix.
    ''' </summary>
    Friend WithEvents ChckBx_Cnfg_MdExrOnLd As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each numbered exercise slot uses four controls with the same digit suffix: a week combo, a
    ''' day combo, a start-time picker and a duration picker. A new slot needs all four.
    ''' </summary>
    Friend WithEvents CmbBx_Cnfg_MdExrDay7 As System.Windows.Forms.ComboBox
    Friend WithEvents ChckBx_Cnfg_MdExrEnb As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk7 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrPrd As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_MdExrPrd As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdExrDay6 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The slot pickers are named DtTmPckr_ExrStrTm and DtTmPckr_ExrDrtTm plus the digit. They lack
    ''' the Cnfg_ part used by the slot combos, so a search on the combo prefix misses them.
    ''' </summary>
    Friend WithEvents DtTmPckr_ExrStrTm7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrWk6 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrDrtTm7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrDay5 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk5 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrDay4 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk4 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrDay3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrWk3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_MdExrDay2 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbBx_Cnfg_MdExrWk2 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrDrtTm3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm2 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' This single week label has no digit suffix, so it is not tied to any one slot's week combo.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_MdExrWk As System.Windows.Forms.Label
#End Region


#End Region

End Class
End Namespace
