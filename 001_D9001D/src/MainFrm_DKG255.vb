' Declares the designer-side half of a Windows Forms main window. Its fields hold controls for
' settings such as idle speed, aux speed, trim and droop gain, the delayed overspeed limit, PID
' auto setup and saving the configuration, plus labels for generator measurements and state. Each
' control is a Friend WithEvents field, so handlers elsewhere in the partial class can bind to it
' with Handles clauses. Public fields keep the chosen connection and serial settings where other
' code can read or set them. Dispose releases the designer's component container before the base
' form cleans up.
Option Explicit On
Imports System
Imports System.Data.OleDb
Imports System.Threading
Imports System.ComponentModel.ByteConverter
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Management
Imports System.Windows.Forms.DataVisualization
Imports DT_Logo
Imports System.IO.Ports
Imports System.IO.IsolatedStorage

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainFrm_DKG255
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Several settings come as a TrackBar, NumericUpDown and Label sharing one name, such as
    ''' IdleSpeed, AuxSpeed, TrimGain and DroopGain.
    ''' </summary>
    Friend WithEvents TrckBr_DelayedOverspeedLimit As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_DelayedOverspeedLimit As System.Windows.Forms.Label
    Friend WithEvents Lbl_IdleSpeed As System.Windows.Forms.Label
    Friend WithEvents TrckBr_IdleSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_IdleSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents CmbBx_TrimEnable As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_TrimEnable As System.Windows.Forms.Label
    Friend WithEvents CmbBx_PIDAutoSetup As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_PIDAutoSetup As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Lbl_AuxSpeed As System.Windows.Forms.Label
    Friend WithEvents TrckBr_AuxSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_TrimGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_AuxSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_TrimGain As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_TrimGain As System.Windows.Forms.Label
    Friend WithEvents Lbl_DroopGain As System.Windows.Forms.Label
    Friend WithEvents TrckBr_DroopGain As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_DroopGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_SaveConfig As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_SaveConfig As System.Windows.Forms.Label
    Friend WithEvents ReturnFactorySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TblLytPnl_Gen_PhtN As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Gen_Val_Freq As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_Rpm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Val_AvgVolt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_Freq As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_Rpm As System.Windows.Forms.Label
    Friend WithEvents Lbl_Gen_Nm_V_AvgVolt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Measurements As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_State_Val As System.Windows.Forms.Label

#Region "  Class Options"

#End Region

#Region "Global Variables"

    ''' <summary>
    ''' These are Public and never assigned here, so until other code sets them they hold the
    ''' language defaults of 0 and Nothing.
    ''' </summary>
    Public ConnectType As Integer
    Public ConnectName As String

    Public PortName As String
    Public BaudSet As Integer
    ''' <summary>
    ''' Parity is held as an Integer, not as the System.IO.Ports Parity enum.
    ''' </summary>
    Public ParitySet As Integer

    Public DeviceType As Integer                    'Specific Device Type like HVM820

    Private Const CnfgStrctrSts As Boolean = False 'True/False Value can be changed according to protocol structure type of the device !!!

    ''' <summary>
    ''' This is a Public constant, so every piece of code that reads the minimum poll time sees the
    ''' same value and a change here reaches all of them.
    ''' </summary>
    Public Const MBPollTimeMin As Integer = 100

    ''' <summary>
    ''' In a class, Dim makes the field Private, and it holds DateTime.MinValue until it is
    ''' assigned.
    ''' </summary>
    Dim FileSaveTime As DateTime

    Dim MyBtnImg As DevBtnImg

    ' existed comm settings (for Device and new settings)

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if disposing the container throws.
        Try
            ' The container is disposed only on explicit disposal, not during finalization, and is
            ' skipped when the designer never created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
