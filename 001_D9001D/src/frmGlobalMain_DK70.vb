' Declares, as part of a designer-generated form class, the Windows Forms fields behind the form's
' labels, a counter control and its reset button. It also holds DataTable, button-image, bitmap
' and save-time fields for the form's own state. The controls are grouped by name into
' general-input name/value label pairs, numbered input rows and numbered output rows. No field is
' initialised here, so each reference stays Nothing until other parts of the partial class assign
' it.
Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Designer Code"
    ''' <summary>
    ''' Declaring controls WithEvents lets Handles clauses elsewhere in the class bind to them, and
    ''' assigning a new control to one of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents Lbl_GnrlInp_Val_C_T14 As System.Windows.Forms.Label
    Friend WithEvents Label48Lbl_GnrlInp_Nm_C_T24 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_C_T24 As System.Windows.Forms.Label
    ''' <summary>
    ''' Name and value labels come in pairs that share a suffix, from B_P1 through B_P23, so each
    ''' name label matches the value label with the same suffix.
    ''' </summary>
    Friend WithEvents Lbl_GnrlInp_Nm_B_P1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_B_P1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_B_P2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_B_P2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_B_P3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_B_P3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_B_P12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_B_P12 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_B_P13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_B_P13 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Nm_B_P23 As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlInp_Val_B_P23 As System.Windows.Forms.Label
    ''' <summary>
    ''' Input rows 5 to 8 each have three labels, No, fnc and stt, and the trailing number ties the
    ''' three together.
    ''' </summary>
    Friend WithEvents Lbl_Input_stt_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_stt_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_fnc_5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Input_No_5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Output rows 6 to 8 each have an fnc and an stt label, tied together by the trailing number.
    ''' </summary>
    Friend WithEvents Lbl_Output_stt_8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_stt_6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Output_fnc_6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents UsrCnt_FanStrHour As usrCounter
    Friend WithEvents Btn_Counters_FanStarHour_Reset As System.Windows.Forms.Button
#End Region

    '#Region "Variables"

    Private DT_Tables As DataTable
    ''' <summary>
    ''' These DataTable fields start as Nothing, so reading rows from one before it is assigned
    ''' throws a NullReferenceException.
    ''' </summary>
    Private DT_GroupBoxes As DataTable
    Private DT_ParameterControls As DataTable

#Region "Harmonics"
#End Region

    ''' <summary>
    ''' This field stays Nothing until another part of the class assigns it.
    ''' </summary>
    Private MyBtnImg As DevBtnImg
    ''' <summary>
    ''' A Bitmap holds a GDI+ resource until it is disposed. When this field is replaced, dispose
    ''' the previous bitmap once nothing else draws from it.
    ''' </summary>
    Private MyLcdBitmap As Bitmap

    ' Class variables 24.09.2014.

    ''' <summary>
    ''' This starts as DateTime.MinValue, so it holds the earliest possible date until a save time
    ''' is stored.
    ''' </summary>
    Private FileSaveTime As DateTime

End Class
End Namespace
