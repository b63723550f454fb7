Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Usrcnt_Min_kVArInd As D9001D.usrCounter
    Friend WithEvents Usrcnt_Min_kVArCap As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_V1 As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_V2 As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_V3 As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_U12 As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_U23 As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_U31 As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_I1 As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_I2 As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_I3 As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_IAvg As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_Freq As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_kWhImp As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_kWhExp As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_kVArInd As D9001D.usrCounter
    Friend WithEvents Usrcnt_Max_kVArCap As D9001D.usrCounter
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UsrCnt_Demand_I2 As D9001D.usrCounter
    Friend WithEvents UsrCnt_Demand_I1 As D9001D.usrCounter
    Friend WithEvents UsrCnt_Demand_I3 As D9001D.usrCounter
    Friend WithEvents UsrCnt_Demand_IAvg As D9001D.usrCounter
    Friend WithEvents UsrCnt_Demand_kW As D9001D.usrCounter
    Friend WithEvents UsrCnt_Demand_kVAr As D9001D.usrCounter
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents UsrCnt_InputCounter2 As D9001D.usrCounter
    Friend WithEvents UsrCnt_InputCounter1 As D9001D.usrCounter
    Friend WithEvents Btn_Reset_MaxCounters As System.Windows.Forms.Button
    Friend WithEvents TabPg_DataLog As System.Windows.Forms.TabPage
    Friend WithEvents Btn_WriteDataLogToFile As System.Windows.Forms.Button
    Friend WithEvents Btn_ReadDataLogFromDevice As System.Windows.Forms.Button
    Friend WithEvents Dgv_DataLog As System.Windows.Forms.DataGridView

#Region "Variables"

    ' Control List

    'boolean to check if a read action is pending, avoiding software to do multiple callbacks

    'set to true if read all was succesfull

    'Parameter configuration Datasets and tables for dynamical loadind of parameters
    ''' <summary>
    ''' These table fields are Nothing until assigned. A DataTable can belong to only one DataSet at
    ''' a time, so adding a table taken from DT_Config to another DataSet throws ArgumentException.
    ''' </summary>
    Private DT_Tables As DataTable
    Private DT_GroupBoxes As DataTable
    Private DT_ParameterControls As DataTable

    ''' <summary>
    ''' This event is declared on the form itself and is separate from the SelectedIndexChanged
    ''' event of any TabControl. Subscribers receive it only where this class calls RaiseEvent.
    ''' </summary>
    Public Event SelectedIndexChanged As TabControlEventHandler

#Region "Variables Communication Timed Publish"

    'Timers

#End Region


    'Eventlog variables
    'counters variables
    'Datalog variables

    ''' <summary>
    ''' An unassigned Date holds Date.MinValue, so that value must not be taken for a real save
    ''' time.
    ''' </summary>
    Private FileSaveTime As Date
#End Region
End Class
End Namespace
