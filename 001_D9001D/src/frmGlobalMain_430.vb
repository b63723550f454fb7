' Declares the Friend WithEvents label and table-layout fields of a designer-managed form, named
' by channel number, along with class-level state: three DataTables, a DateTime field and a Public
' SelectedIndexChanged event. Each channel's labels follow one naming scheme, so a channel number
' maps to a predictable set of field names. Because the fields are Friend, other code in the same
' assembly can reach them, and because they are WithEvents, any Handles-clause handler follows
' whichever control is currently assigned. Each field here holds Nothing until assigned.
' Subscribers to the event receive a TabControlEventArgs when the class raises it with RaiseEvent.
Imports AquaGauge
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Threading
Imports System.Math
Imports System.IO
Imports System.Linq.Enumerable
Imports System.Drawing.Imaging.ImageFormat
Imports System.Timers

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a different Label to a WithEvents field unhooks Handles-clause handlers from the
    ''' old control and hooks them to the new one, so replacing a label at run time keeps its
    ''' handlers without extra AddHandler calls.
    ''' </summary>
    Friend WithEvents Lbl_Chn2_PF_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn2_Tn_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Channel_2_1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The Pi and Qc names embed a zero-padded two-digit channel number, but the Chn part does not:
    ''' channel 3 gives Lbl_Chn3_Pi03_Val and Lbl_Chn3_Qc03_Val. Code that builds these names from
    ''' an integer n needs both n.ToString() and n.ToString("00"), which give "3" and "03" for n =
    ''' 3.
    ''' </summary>
    Friend WithEvents Lbl_Chn3_Pi03_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn3_dP_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn3_dI_Val As System.Windows.Forms.Label
    ''' <summary>
    ''' Label33 through Label38 carry no channel number in their names, so they cannot be reached by
    ''' building a name from a channel index and must be referenced directly by field.
    ''' </summary>
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn3_Qc03_Val As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Chn3_P_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn3_I_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn3_V_Val As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    ''' <summary>
    ''' Caption labels (_Cap) are separate fields from value labels (_Val), so writing a reading to
    ''' Lbl_Chn3_I_Val leaves the caption text as it was.
    ''' </summary>
    Friend WithEvents Lbl_Chn3_I_Cap As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn3_V_Cap As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn3_Q_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn3_S_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn3_PF_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn3_Tn_Val As System.Windows.Forms.Label
    ''' <summary>
    ''' The per-channel header uses a different pattern, Lbl_Channel_&lt;n&gt;_1, with the full word
    ''' and an underscore before the number, so a name-based lookup for it needs its own format.
    ''' </summary>
    Friend WithEvents Lbl_Channel_3_1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Chn4_Pi04_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_dP_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_dI_Val As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_Qc04_Val As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Channel 4 uses the same suffixes as channel 3, so "Lbl_Chn" &amp; n &amp; "_P_Val" yields
    ''' Lbl_Chn4_P_Val for n = 4.
    ''' </summary>
    Friend WithEvents Lbl_Chn4_P_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_I_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_V_Val As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_I_Cap As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_V_Cap As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_Q_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_S_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_PF_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn4_Tn_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Channel_4_1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' For channel 5 the padded form is "05", which gives Lbl_Chn5_Pi05_Val and Lbl_Chn5_Qc05_Val.
    ''' </summary>
    Friend WithEvents Lbl_Chn5_Pi05_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn5_dP_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn5_dI_Val As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn5_Qc05_Val As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Chn5_P_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn5_I_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn5_V_Val As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    ''' <summary>
    ''' Channel 5 has no Lbl_Chn5_I_Cap field; Label95 is declared in that place. Controls.Find with
    ''' that name returns an empty array.
    ''' </summary>
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn5_V_Cap As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn5_Q_Val As System.Windows.Forms.Label
    Friend WithEvents Label673 As System.Windows.Forms.Label
    ''' <summary>
    ''' Channels 29 and 30 follow the same field pattern as channels 2 to 5, with the channel number
    ''' written in full: 29 gives Lbl_Chn29_I_Cap and Lbl_Chn29_Q_Val.
    ''' </summary>
    Friend WithEvents Lbl_Chn29_I_Cap As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn29_V_Cap As System.Windows.Forms.Label
    Friend WithEvents Label676 As System.Windows.Forms.Label
    Friend WithEvents Label677 As System.Windows.Forms.Label
    Friend WithEvents Label678 As System.Windows.Forms.Label
    Friend WithEvents Label679 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn29_Q_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn29_S_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn29_PF_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn29_Tn_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Channel_29_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' In the declared fields, the two panels listed before a channel's label groups are numbered
    ''' 2n+4 and 2n+5: channel 3 gives TableLayoutPanel10 and 11, channel 4 gives 12 and 13, channel
    ''' 5 gives 14 and 15, and channel 30 gives 64 and 65.
    ''' </summary>
    Friend WithEvents TableLayoutPanel64 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' At two digits the padded and unpadded forms coincide: n = 30 gives "30" from both ToString()
    ''' and ToString("00"), so Lbl_Chn30_Pi30_Val repeats the same digits.
    ''' </summary>
    Friend WithEvents Lbl_Chn30_Pi30_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_dP_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_dI_Val As System.Windows.Forms.Label
    Friend WithEvents Label688 As System.Windows.Forms.Label
    Friend WithEvents Label689 As System.Windows.Forms.Label
    Friend WithEvents Label690 As System.Windows.Forms.Label
    Friend WithEvents Label691 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_Qc30_Val As System.Windows.Forms.Label
    Friend WithEvents Label693 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel65 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Chn30_P_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_I_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_V_Val As System.Windows.Forms.Label
    Friend WithEvents Label697 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_I_Cap As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_V_Cap As System.Windows.Forms.Label
    Friend WithEvents Label700 As System.Windows.Forms.Label
    Friend WithEvents Label701 As System.Windows.Forms.Label
    Friend WithEvents Label702 As System.Windows.Forms.Label
    Friend WithEvents Label703 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_Q_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_S_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_PF_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Chn30_Tn_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Channel_30_1 As System.Windows.Forms.Label

#Region "Declarations"

    '-------------------------      Buffers   ---------------------------------------
    '-------------------------      Mode selectors   ---------------------------------------


    ''' <summary>
    ''' A DataTable can belong to only one DataSet at a time. Adding DT_Tables, DT_GroupBoxes or
    ''' DT_ParameterControls to DT_Config while the table is still in another DataSet throws
    ''' ArgumentException.
    ''' </summary>
    Dim DT_Tables As DataTable
    ''' <summary>
    ''' Dim at class level makes these fields Private. Each holds Nothing until a DataTable is
    ''' assigned, and reading Rows or Columns before that throws NullReferenceException.
    ''' </summary>
    Dim DT_GroupBoxes As DataTable
    ''' <summary>
    ''' Being Private, these tables cannot be reached from other forms in the assembly, unlike the
    ''' Friend label fields above.
    ''' </summary>
    Dim DT_ParameterControls As DataTable

#End Region

#Region "Job Handler"

    '-------------------------      Delay Timer   ---------------------------------------
    ' This applies to the timer that toggles the current job to the next job and give a delay in between -
    Public Event SelectedIndexChanged As TabControlEventHandler
    ' Joblist
    ' the SlaveId should be used to indicate if it is direct connection and the ModbusComAdd needs to bme read.
#End Region

#Region "Configurations Form Handlers - ElreRen and Main"


#End Region


#Region "Declaraties for Events Logs"

#End Region

#Region "Special Declarations for DK411, DK424"

    '--------------- Save file Backup for Event Log and Data Log Tabs   

    ''' <summary>
    ''' This holds DateTime.MinValue until assigned. Windows file names cannot contain ":" or "/",
    ''' so a time placed in a file title needs a format without them, such as "yyyyMMdd_HHmmss".
    ''' </summary>
    Dim FileSaveTime As DateTime

#End Region

End Class
End Namespace
