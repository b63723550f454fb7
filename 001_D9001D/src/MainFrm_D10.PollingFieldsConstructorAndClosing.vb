' Partial piece of the main form that declares the shared polling and delay timers, request and
' scan flags, alarm label tables and two communication settings objects, and handles shutdown. The
' constructor clears the event-enable flag before building the designer controls. When the form
' closes, it shows the connection form again. On disposal it stops SCADA activity and both timers.
Imports System.IO.Ports
Imports D9001D.CommonFunctions
Imports System.Data.SqlClient

Namespace D9001D
Partial Public Class MainFrm_D10
    Inherits System.Windows.Forms.Form

    Public ComFunc As New CommonFunctions()

    ''' <summary>
    ''' Declared WithEvents so Handles clauses elsewhere in this partial class can attach to the
    ''' timers' Tick events.
    ''' </summary>
    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Public DelayCount As Integer = 0
    Public WithEvents PollingTimer As New System.Windows.Forms.Timer
    Public PollCancel As Boolean = False
    Public PollStatus As Boolean = False
    Public RequestPending As Boolean = False
    Public RequestType As Integer = 0
    Public ScanModeActive As Boolean = False
    Public CnfgPrmPathStr As String = ""

    ' DECLERATIONS FOR ALARM
    Dim DeviceTypNm() As String = New String() {"Dx00", "D700", "D500", "D300", "D100"}
    Dim FirstTimeDataReady As Boolean = False
    Dim ReadSequenceSuccesfullyDone As Boolean = False
    Public bool_ScadaDataCancel As Boolean = False
    Public AlarmsStringForOutPuts As New List(Of String)
    Dim isOverScada As Boolean = False
    Public isGSMOverScada As Boolean = False

    ' COM
    Public DeviceComValues As CommSettings = New CommSettings
    Public NewComValues As CommSettings = New CommSettings
    Dim strD10_Alarm As String() = {"High alternator voltage", "High excitation current", "Input Voltage", "Low Frequency", "High alternator current", "Cihaz temperature sensor error", "Device high temperature", "Alternator temperature sensor error", "Alternator high temperature"}

    Public Sub New()
        AllEvntEnb = False              'the designer sets values before their slider ranges; Main_Load enables the events
        InitializeComponent()
    End Sub

    Private Sub MainFrmm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Each shutdown step has its own Try, so a failure in one still lets the later timers be
        ' stopped; errors are shown rather than rethrown.
        Try
            ScadaStop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try
            PollingTimer.Stop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try
            DelayTimer.Stop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before Disposed and never sets e.Cancel, so closing always proceeds after the
    ''' connection form is shown again.
    ''' </summary>
    Private Sub MainFrm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        My.Forms.frmMainConnection.Visible = True
        My.Forms.frmMainConnection._FormShowEnable = False
    End Sub
End Class
End Namespace
