' Declares the fields of a partial Windows Forms class, which other parts of the same class use.
' The fields are designer-generated controls: an LCD picture box, labels for RPM, hours, minutes,
' seconds and mains voltage imbalance and trip percentage, date and time pickers, radio buttons, a
' menu item and a table layout panel. Alongside them sit private state fields: three DataTables, a
' button-image object, a bitmap and a save time.
Option Infer On
Imports System.Resources
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Resources.ResourceManager
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing


Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in any part of this partial class bind to these controls with
    ''' Handles clauses, and assigning a new control to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents PctrBx_Lcd As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_Gnrl_Rpm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gnrl_Rpm_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Val_Sec As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Val_Min As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Val_Hour As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Sec As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Min As System.Windows.Forms.Label
    Friend WithEvents Lbl_Time_Nm_Hour As System.Windows.Forms.Label
    Friend WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents RdBtn_Cnfg_MdUsrTm As System.Windows.Forms.RadioButton
    Friend WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton
    Friend WithEvents UploadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Lbl_Mains_VoltIm As Label
    Friend WithEvents Lbl_Mains_AnOutTripPerc As Label
    Friend WithEvents Lbl_Mains_Val_VoltImb As Label
    Friend WithEvents Lbl_Mains_Val_TripPerc As Label
    Friend WithEvents Lbl_Mains_Cap_VoltImb_AnOutTrpPer As Label

#Region " DK411 Decloration "
    ''' <summary>
    ''' These tables are instance fields, so whatever they hold lasts as long as the form; each is
    ''' Nothing until some code assigns it.
    ''' </summary>
    Private DT_Tables As DataTable
    Private DT_GroupBoxes As DataTable
    Private DT_ParameterControls As DataTable

    'Bytes arrays for the read from file function
#End Region

#Region " DK411Declorations "


#End Region

#Region "New Threading Scada Read"

#End Region

#Region "Device Configurations"



#End Region

#Region " Events Declarations "

    'the list of events from the read


#End Region

#Region " Counters Decalations "
#End Region

#Region "Public Members 29/11/2018"
    'Device password
#End Region

#Region "Scada Loading Decloration"

    ''' <summary>
    ''' This field and the bitmap below both start as Nothing, so code that reads them before they
    ''' are assigned gets a null reference.
    ''' </summary>
    Private MyBtnImg As DevBtnImg
    Private MyLcdBitmap As Bitmap


#End Region

#Region "Language Managment"

    'Selected language file path

    'read write buffers

#End Region

#Region "Main Form Strings Arrays"

    'Status into a String Array

#End Region

#Region "Device Display Parameters Read"
#End Region

#Region "Events Save in File Related Declerations"

    ''' <summary>
    ''' DateTime is a value type, so this field holds DateTime.MinValue rather than Nothing until it
    ''' is set.
    ''' </summary>
    Private FileSaveTime As DateTime
#End Region

#Region "Temporary Veriables"

#End Region

#Region "DK45MKII Event Type Strings Array"

#End Region


End Class
End Namespace
