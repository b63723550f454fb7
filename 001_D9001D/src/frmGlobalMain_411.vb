Imports Microsoft.VisualBasic.PowerPacks
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Usrcnt_Min_kVArInd As UsrCounter
    Friend WithEvents Usrcnt_Min_kVArCap As UsrCounter
    Friend WithEvents Usrcnt_Max_V1 As UsrCounter
    Friend WithEvents Usrcnt_Max_V2 As UsrCounter
    Friend WithEvents Usrcnt_Max_V3 As UsrCounter
    Friend WithEvents Usrcnt_Max_U12 As UsrCounter
    Friend WithEvents Usrcnt_Max_U23 As UsrCounter
    Friend WithEvents Usrcnt_Max_U31 As UsrCounter
    Friend WithEvents Usrcnt_Max_I1 As UsrCounter
    Friend WithEvents Usrcnt_Max_I2 As UsrCounter
    Friend WithEvents Usrcnt_Max_I3 As UsrCounter
    Friend WithEvents Usrcnt_Max_IAvg As UsrCounter
    Friend WithEvents Usrcnt_Max_Freq As UsrCounter
    Friend WithEvents Usrcnt_Max_kWhImp As UsrCounter
    Friend WithEvents Usrcnt_Max_kWhExp As UsrCounter
    Friend WithEvents Usrcnt_Max_kVArInd As UsrCounter
    Friend WithEvents Usrcnt_Max_kVArCap As UsrCounter
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UsrCnt_Demand_I2 As UsrCounter
    Friend WithEvents UsrCnt_Demand_I1 As UsrCounter
    Friend WithEvents UsrCnt_Demand_I3 As UsrCounter
    Friend WithEvents UsrCnt_Demand_IAvg As UsrCounter
    Friend WithEvents UsrCnt_Demand_kW As UsrCounter
    Friend WithEvents UsrCnt_Demand_kVAr As UsrCounter
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents UsrCnt_InputCounter2 As UsrCounter
    Friend WithEvents UsrCnt_InputCounter1 As UsrCounter
    Friend WithEvents Btn_Reset_MaxCounters As System.Windows.Forms.Button
    Friend WithEvents Btn_ResetDemanValues As System.Windows.Forms.Button
    Friend WithEvents Lbl_ConnSta_Cap As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Time As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Time_Val_Sec As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Val_Min As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Val_Hour As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Sec As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Min As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Hour As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_ConnStatus As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_ConnSta_Cap_Ethernet As System.Windows.Forms.Label
    Friend WithEvents Lbl_ConnSta_Cap_GPRS As System.Windows.Forms.Label
    Friend WithEvents Lbl_ConnSta_Val_Ethernet As System.Windows.Forms.Label
    Friend WithEvents Lbl_ConnSta_Val_GPRS As System.Windows.Forms.Label
    Friend WithEvents Lbl_ConnSta_Cap_UsbHost As System.Windows.Forms.Label
    Friend WithEvents PctBx_ConnSta_Val_UsbHost As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_ResetMinMax As System.Windows.Forms.Button
    Friend WithEvents Btn_ResetDemandsValues As System.Windows.Forms.Button

#Region "Variables - Data"

    'raw data

#End Region

#Region "Variables - Control"

    'controls for communication

    'identifier for data transfer

    'flag for active scada communication state



#End Region

#Region "Variables - DataTables"

    'data tables
    ''' <summary>
    ''' None of these tables is created by its declaration. Each stays Nothing until assigned, and
    ''' so does MainForm_ConfigurationTabs.
    ''' </summary>
    Private DT_Tables As DataTable                                 'data structure to hold all informations for reading configuration
    Private DT_GroupBoxes As DataTable                             'data structure to hold all informations for control mapping
    Private DT_ParameterControls As DataTable                      'data structure to hold all informations for control mapping


#End Region

#Region "variables - timer"
    ' timer

#End Region

#Region "variables - Polling"

#End Region

#Region "variables - Scada"

    'Flag to proof whether cyclic reading of acutal values is ongoing
    'Flag to enable/disable/proof reading of the harmonics

#End Region

#Region "Variables - Eventlog"

#End Region

#Region "Variables - Counters"

#End Region

#Region "variables - String Arrays"
    'Input functions array

    'Output functions array


#End Region

#Region "variables - Measurments values"

#End Region

#Region "variables - 4 Save to file"

    Private FileSaveTime As DateTime

#End Region

#Region "Variables - Temp"

#End Region

End Class
End Namespace
