' Keeps a main form's connection and device settings in public fields, beside a poll-time constant
' and private state.
Option Strict On
Imports System.Threading
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Management

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainFrm_D10
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are public fields, so any code holding the form may change them without checks.
    ''' </summary>
    Public ConnectType As Integer
    Public ConnectName As String
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    Public DeviceType As Integer

    Const CnfgStrctrSts As Boolean = False
    ''' <summary>
    ''' As a Const, this value is fixed at compile time and shared by every instance.
    ''' </summary>
    Public Const MBPollTimeMin As Integer = 100

    Private FileSaveTime As DateTime
    Private MyBtnImg As DevBtnImg


End Class
End Namespace
