Namespace D9001D
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class frmGlobalMain_410
        Inherits System.Windows.Forms.Form

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        Friend WithEvents Lbl_Mains_Val_kVAr_Tot As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Val_kVAr_V3 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Val_kVAr_V2 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Val_kVAr_V1 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Nm_kVAr_V3 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Nm_kVAr_V2 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Nm_kVAr_V1 As System.Windows.Forms.Label
        Friend WithEvents TblLytPnl_Main_S As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents Lbl_Mains_Val_kVA_Tot As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Nm_kVA_Tot As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Val_kVA_V3 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Val_kVA_V2 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Val_kVA_V1 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Nm_kVA_V3 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Nm_kVA_V2 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Nm_kVA_V1 As System.Windows.Forms.Label
        Friend WithEvents TblLytPnl_Main_Pf As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents Lbl_Mains_Nm_Pf_V3 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Nm_Pf_V1 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Nm_Pf_V2 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Nm_Pf_Tot As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Val_Pf_V1 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Val_Pf_V2 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Val_Pf_Tot As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Val_Pf_V3 As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Cap_Pf As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Cap_S As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Cap_Q As System.Windows.Forms.Label
        Friend WithEvents Lbl_Mains_Cap_P As System.Windows.Forms.Label
        Friend WithEvents Chk_Harmonics_IN As System.Windows.Forms.CheckBox
        Friend WithEvents Btn_SelectColor9 As System.Windows.Forms.Button
        Friend WithEvents Chk_THD_IN As System.Windows.Forms.CheckBox
        Friend WithEvents Btn_SelectTHDColor9 As System.Windows.Forms.Button

#Region "Variables, Properties and Singleton Implementation"

        ' a Flat List of ALL Controls that contain a Parameter to be read or write

        ' True if something from the device was requested but the answer is still pending

        ' True if cancel button was pushed when updating scada

        ' True if the right tab page of main form is a data screen. In this mode an automatic data refresh is done

        ' Indicates if the write button works

        ' Set to true if the read sequence was successfully done

        ' What to do after reading a huge block from the device
        ' Has to be in sync with the JobList

        '
        ' XML related stuff
        '

        'Contains Configuration Data: the parameter tables and the group boxes

        ''' <summary>
        ''' A DataTable can belong to only one DataSet at a time. Adding either of these tables to a
        ''' different DataSet requires removing it from its current one first.
        ''' </summary>
        Private DT_Tables As DataTable
        Private DT_GroupBoxes As DataTable

        'Holds all Parameters that are available over the communication
        Private DT_ParameterControls As DataTable

#End Region '#Region "Variables, Properties and Singleton Implementation"

#Region "Timer Implementation"

        ' If False the connection is in progress, if True the answer got back

#End Region '#Region "Timer Implementation"

#Region "JOBS Implementation"

#End Region '#Region "JOBS Implementation"

#Region "Form Level Variables"

        ' True after a successfull read of parameters in scan mode, and data are displayed on screen

        ' True if parameters have been read and displayed on screen

        'Saves the checkbox status of the harmonics check boxes of the Scope screen

        'Saves the checkbox status of the harmonics check boxes of the THD screen

        ' Scale setting of the THD graph screen

        ' Scale setting of the Scope graph screen

        ' Saves the setting transformer ratio information on the graphs

        ' Saves the setting transformer ratio information on the graphs

        ' Saves the setting transformer ratio information on the graphs

        ' 0-Celsius 1-Fahrenheit

#End Region '#Region "Form Level Variables"

#Region "Events Implementation"

        ' Records read from device

        ' After reading Records from device they are sorted

        ' Used to extract the events from device that have not been read yet

        ''' <summary>
        ''' A Byte holds 0 to 255. With integer checks on, storing a larger record count here raises
        ''' OverflowException instead of wrapping.
        ''' </summary>
        Private maxRecordNum As Byte

#End Region '#Region "Events Implementation"

#Region "410 Variables"

        ' Description of all possible event codes

#End Region '#Region "410 Variables"

#Region "410 Scope Variables"

        ' The file path of the last saved Event Log file.

        ' The file path of the last saved Data Log file.

        ' The time stamp when the log file was last saved.
        Private FileSaveTime As DateTime

#End Region '#Region "410 Scope Variables"

#Region "Timer Code"

#End Region '#Region "Timer Code"

    End Class
End Namespace
