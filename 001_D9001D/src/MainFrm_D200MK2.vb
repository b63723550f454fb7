' Declares the controls of the MainFrm_D200MK2 form as fields of one part of a partial class that
' inherits System.Windows.Forms.Form. Each field is Friend WithEvents, so any Handles clause for
' it in the class is attached when a control is assigned to the field and detached from the
' control it held before. Until it is assigned, each field is Nothing, and reading a member
' through it throws a NullReferenceException.
Namespace D9001D
Partial Class MainFrm_D200MK2
   Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four IdlSpdStop_Tmr fields are a Label, a NumericUpDown, a TrackBar and a unit Label;
    ''' StrtReqTmOut_Tmr, SpeedAbs_J1939, MsgDly_J1939 and Crnk_OilPumpStpPres have the same four
    ''' control types.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_IdlSpdStop_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.Label
    Friend WithEvents ChckBx_Cnfg_RmtLckEn As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.Label
    Friend WithEvents TrckBr_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_StrtReqTmOut_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_SpeedAbs_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MsgDly_J1939_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_MsgDly_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_MsgDly_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_MsgDly_J1939 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox with its own caption Label, unlike the numeric settings around it.
    ''' </summary>
    Friend WithEvents CmbBx_FuelCntType As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_FuelCntType As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Eng_CrnkOilPump As System.Windows.Forms.GroupBox
    Friend WithEvents TrckBr_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Crnk_OilPumpStpPres_Unt As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Cnfg_Module_Tmrs_Dual As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A CheckBox, so any handler reads a Boolean Checked state and not a number.
    ''' </summary>
    Friend WithEvents ChckBx_Cnfg_Module_Tmrs_DualEqAging As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cntrs_Cnt_No19 As System.Windows.Forms.Label
    ''' <summary>
    ''' The _Str and _Val suffixes mark a caption Label and a value Label; Btn_SetFuelConsumption is
    ''' the only Button declared here.
    ''' </summary>
    Friend WithEvents Lbl_Cntrs_FuelConsumption_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelConsumption_Val As System.Windows.Forms.Label
    Friend WithEvents Btn_SetFuelConsumption As System.Windows.Forms.Button
    ''' <summary>
    ''' Menu items raise Click like buttons, so WithEvents lets Handles clauses bind to their Click
    ''' events.
    ''' </summary>
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WriteLngToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_CTSec As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The TableLayoutPanel fields are declared WithEvents too, although layout panels are most
    ''' often used only as containers.
    ''' </summary>
    Friend WithEvents TblLytPnl_Cnfg_Gnrl_Time_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Eng_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Eng_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Modem_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Mdb_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TblLytPnl_Cnfg_Comm_Basic_Mdb_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' A name Label and a value Label for the same Pf_Tot quantity.
    ''' </summary>
    Friend WithEvents Lbl_GnrlMains_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
