' Holds the record and counter shapes the form uses for device data, plus helpers for reading the
' flash data log over Modbus, taking a snapshot of button states, scaling alarm limits by a
' transformer ratio, and finding a combo control by name. Read_FlashDataLogFromDevice first reads
' one index register. For each block it then writes the block number and reads 32 holding
' registers, which Resolve_EventLogRawData decodes into a new EventLog added to Records. The
' Get*AlarmLimitsAndValue helpers scale a raw register value up by ratio/100 when the ratio is
' above 999, and the Get*CompRegValue helpers undo that scaling. Writing the data log to a file is
' queued through AddJob rather than run in the click handler.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports OutlookLikeNavigation_VB.NET
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Namespace D9001D

Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

    '===========================================================================================
    '                               Write Event Log 
    '===========================================================================================
    Private Structure EventLog
        ''' <summary>
        ''' One decoded log record, filled by Resolve_EventLogRawData from the register buffer. Its
        ''' arrays exist only when it is built through New(Integer).
        ''' </summary>
        Public RecordTime As UInt32
        Public Evnt As Byte
        Public Arg As Byte
        Public InputStates() As Byte
        Public OutStates() As Byte
        Public AlarmBits As UInt32
        Public R_V1 As UInt16
        Public R_V2 As UInt16
        Public R_V3 As UInt16
        Public R_U12 As UInt16
        Public R_U23 As UInt16
        Public R_U31 As UInt16
        Public R_I1 As UInt16
        Public R_I2 As UInt16
        Public R_I3 As UInt16
        Public R_Freq As UInt16
        Public R_TotP As UInt16
        Public R_TotQ As UInt16
        Public R_TotS As UInt16
        Public R_Cos As UInt16
        Public R_THD() As Byte
        Public R_State As Byte
        Public R_Status As Byte
        Public R_Reserved() As Byte
        Public R_CRC As Byte

        ''' <summary>
        ''' Any Integer argument works here, since it only sizes the arrays: InputStates and
        ''' OutStates get 3 elements, R_THD 9 and R_Reserved 8. The default structure value leaves
        ''' all four as Nothing, which is why records are made with New EventLog(1).
        ''' </summary>
        Public Sub New(ByVal InitState As Integer)
            ReDim Me.InputStates(2)
            ReDim Me.OutStates(2)
            ReDim Me.R_THD(8)
            ReDim Me.R_Reserved(7)
        End Sub 'New

    End Structure ' EventLog

    ''' <summary>
    ''' A class rather than a structure, so a job held in a list can have RunCount or RemoveFlag
    ''' changed in place without storing a copy back.
    ''' </summary>
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean

        Public Sub New()
        End Sub
    End Class

    Private Class Counters
        Public kWh1_Import As UInt32
        Public kWh1_Export As UInt32
        Public kVArh1_Inductive As UInt32
        Public kVArh1_Capacitive As UInt32
        Public Hours_Mains As UInt32
        Public kWh2_Import As UInt32
        Public kWh2_Export As UInt32
        Public kVArh2_Inductiv As UInt32
        Public kVArh2_Capacitive As UInt32
        Public Hours_Genset As UInt32
        Public Hours_Fan As UInt32
        Public T1_kWh As UInt32
        Public T2_kWh As UInt32
        Public T3_kWh As UInt32
        Public T4_kWh As UInt32
        Public T5_kWh As UInt32
        Public T6_kWh As UInt32
        Public T7_kWh As UInt32
        Public T8_kWh As UInt32
        Public Daily_kWh As UInt32
        Public Daily_kVArhI As UInt32
        Public Daily_kVArhC As UInt32
        ''' <summary>
        ''' Declared with upper bound 1, so it holds two counters, at indexes 0 and 1.
        ''' </summary>
        Public InputCounters(1) As UInt32
        Public Demand_I As UInt32
        Public Demand_I2 As UInt32
        Public Demand_I3 As UInt32
        Public Demand_Io As UInt32
        Public Demand_kW As UInt32
        Public Demand_kVAr As UInt32
        Public Min_V1 As UInt32
        Public Min_V2 As UInt32
        Public Min_V3 As UInt32
        Public Min_U12 As UInt32
        Public Min_U23 As UInt32
        Public Min_U32 As UInt32
        Public Min_I1 As UInt32
        Public Min_I2 As UInt32
        Public Min_I3 As UInt32
        Public Min_Io As UInt32
        Public Min_Frq As UInt32
        Public Min_kW_Im As UInt32
        Public Min_kW_Ex As UInt32
        Public Min_kVAr_Ind As UInt32
        Public Min_kVAr_Cap As UInt32
        Public Max_V1 As UInt32
        Public Max_V2 As UInt32
        Public Max_V3 As UInt32
        Public Max_U12 As UInt32
        Public Max_U23 As UInt32
        Public Max_U32 As UInt32
        Public Max_I1 As UInt32
        Public Max_I2 As UInt32
        Public Max_I3 As UInt32
        Public Max_Io As UInt32
        Public Max_Frq As UInt32
        Public Max_kW_Im As UInt32
        Public Max_kW_Ex As UInt32
        Public Max_kVAr_Ind As UInt32
        Public Max_kVAr_Cap As UInt32
    End Class

    ''' <summary>
    ''' A value type, so assigning it copies every field. Power P and reactive Q are signed and can
    ''' go negative, while RMS values and apparent power S are unsigned.
    ''' </summary>
    Private Structure Calculations
        Public V_R_rms As UInt32
        Public V_S_rms As UInt32
        Public V_T_rms As UInt32
        Public V_RS_rms As UInt32
        Public V_ST_rms As UInt32
        Public V_TR_rms As UInt32
        Public I_R_rms As UInt32
        Public I_S_rms As UInt32
        Public I_T_rms As UInt32
        Public I_NM_rms As UInt32
        Public P_R As Integer
        Public P_S As Integer
        Public P_T As Integer
        Public MainTotalP As Integer
        Public Q_R As Integer
        Public Q_S As Integer
        Public Q_T As Integer
        Public MainTotalQ As Integer
        Public S_R As UInt32
        Public S_S As UInt32
        Public S_T As UInt32
        Public MainTotalS As UInt32
        Public CosR As Int16
        Public CosS As Int16
        Public CosT As Int16
        Public MainTotalCos As Int16
        Public MainFreq As UInt16
    End Structure

    ''' <summary>
    ''' Numbering starts at 1, so an uninitialised Integer value of 0 matches no job.
    ''' </summary>
    Private Enum Jobs As Integer
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4
        ReadFlashDataLog = 5
        WriteEvent = 6
        WriteFlashDataLog = 7
    End Enum

    ''' <summary>
    ''' These values are passed to Set_ReadWriteButtons; the read starts with AllDisable.
    ''' </summary>
    Private Enum ReadWriteButtonsState As Integer
        ReadAvaible = 0
        WriteAvaible = 1
        JustRead = 2
        JustWrite = 3
        AllAvaible = 4
        AllDisable = 5
    End Enum

    '==========================================================================
    '
    '
    '==========================================================================
    Private Sub Read_FlashDataLogFromDevice()

        ' Any exception during the long read resets the progress bar and re-enables only the read
        ' button, through the Catch below.
        Try
            '-------------------------------------------------------------------
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
            '-------------------------------------------------------------------

            Dim Adrs As UInt16 = 20838
            ' This is 16384 blocks. The loop bound below is inclusive, so it makes 16385
            ' write/read passes, with i running from 0 through 16384.
            Dim NHoldings As Integer = 2 * 8192
            Dim Reply As Integer

            'init buffer
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

            'get event log state
            MBVariable.SetMBVars(Adrs, 1, 1)
            ' Reads the single register at Adrs. A reply of 1 counts as success, and the first
            ' word of the buffer becomes EventIndexPointer.
            Reply = MBVariable.Glb_ReadHoldingRegister()
            SetPrgrssBrVal(True, 32, NHoldings, 1, 0)
            Me.TlStrpPrgrssBr.Size = New System.Drawing.Size(300, 20)

            ' If this first read fails, no blocks are fetched and only the read button comes back.
            If Reply = 1 Then
                EventIndexPointer = MBRdRegBuf(0)
                ' Emptied so that a repeated read does not append to the records of an earlier
                ' run.
                Records.Clear()
                For i = 0 To NHoldings

                    'write register
                    'COMMENT: need to know and fill it befor write Not need for Auto read 
                    MBRegisterDataVar = i
                    ' Each pass selects a block by writing its index, then reads it. The read only
                    ' happens when the write returns 1, and a failed write or read just drops that
                    ' block, so Records.Count can be smaller than the number of passes.
                    MBVariable.SetMBVars(16402, 1, 1)

                    ' Updates the status text at i = 0, 100, 200 and so on, plus the final 16384,
                    ' to keep UI work out of most passes.
                    If (i Mod 100 = 0) Or (i = NHoldings) Then
                        Me.TlStrp_ReadState.Text = "Log Read Started-blck:" & i
                    End If
                    Reply = MBVariable.Glb_WriteSingleRegister()
                    If Reply = 1 Then
                        'init buffer and read Daily Log
                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                        ' 2 * 16 = 32 registers per block, all read into MBRdRegBuf.
                        MBVariable.SetMBVars(4096, 2 * 16, 1)
                        Reply = MBVariable.Glb_ReadHoldingRegister()
                        If Reply = 1 Then
                            ' Built with the Integer constructor so its arrays exist before
                            ' Resolve_EventLogRawData fills them.
                            Dim srd As New EventLog(1)
                            Resolve_EventLogRawData(srd, MBRdRegBuf)
                            Records.Add(srd)
                        End If
                    End If
                Next
                ' The form may have been closed during the long loop, so controls are only touched
                ' if it still exists. LoadDataLog receives NHoldings, not Records.Count.
                If Me.IsDisposed = False Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    LoadDataLog(NHoldings)
                    Btn_ReadDataLogFromDevice.Enabled = True
                    Btn_WriteDataLogToFile.Enabled = True
                    Me.TlStrp_ReadState.Text = "Log Read Finished"
                End If
            Else
                ' Failure path for the index read. The write-to-file button stays in whatever
                ' state Set_ReadWriteButtons left it.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                Btn_ReadDataLogFromDevice.Enabled = True
            End If
        Catch ex As Exception
            ' The constant False keeps this message from ever showing, so an error ends silently
            ' with only the reset below.
            If False Then
                MessageBox.Show("frmGlobalMain_410/Read_FlashDataLogFromDevice() -->" & vbNewLine & ex.Message,
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_ReadDataLogFromDevice.Enabled = True
        End Try

    End Sub 'End Read_FlashDataLogFromDevice()

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The shared loop flag is cleared before the form is disposed and the application exits.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Function GetAllButtonsCurrentsState() As Boolean()

        ' Upper bound 7 gives 8 slots, but only indexes 0 to 5 are filled, so 6 and 7 are always
        ' False. If reading a button throws, the slots not yet filled also stay False.
        Dim AllButtonsCurrentsState(7) As Boolean
        Try
            AllButtonsCurrentsState(0) = Btn_RdFrmDev.Enabled
            AllButtonsCurrentsState(1) = Btn_RdFrmFile.Enabled
            AllButtonsCurrentsState(2) = Btn_WrToDev.Enabled
            AllButtonsCurrentsState(3) = Btn_WrToFile.Enabled
            AllButtonsCurrentsState(4) = Btn_ReadDataLogFromDevice.Enabled
            AllButtonsCurrentsState(5) = Btn_WriteDataLogToFile.Enabled
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_410/GetAllButtonsCurrentsState() -->" & vbNewLine & ex.Message,
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return AllButtonsCurrentsState

    End Function 'End GetAllButtonsCurrentsState()

    ''' <summary>
    ''' Returns {upper limit, value}. For a ratio above 999, the limit is fixed at 500000 and the
    ''' value becomes ratio*value/100, e.g. 2000 and 2300 give 46000. Otherwise the limit is 65500
    ''' and the value passes through unchanged.
    ''' </summary>
    Private Function GetVoltAlarmLimitsAndValue(ByVal voltTrfRatio As Integer, ByVal valComponent As Integer) As Integer()
        Dim AlarmLimList(1) As Integer

        Try
            If voltTrfRatio > 999 Then 'primary and secondary >999/<999
                AlarmLimList(0) = 500000 'Max
                ' If ratio*valComponent overflows Integer, the exception is swallowed and the
                ' array comes back as {500000, 0}. CInt rounds halves to even.
                AlarmLimList(1) = CInt((voltTrfRatio * valComponent) / 100) 'Comp
            Else
                AlarmLimList(0) = 65500 'Max
                AlarmLimList(1) = valComponent 'Comp
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_410/GetVoltAlarmLimitsAndValue()-->" & vbNewLine & ex.Message,
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return AlarmLimList
    End Function 'End GetVoltAlarmLimitsAndValue

    ''' <summary>
    ''' Like GetVoltAlarmLimitsAndValue, except the upper limit is also scaled. For example, ratio
    ''' 1500 with a register maximum of 1000 and value 400 gives {15000, 6000}. Below 1000 both pass
    ''' through unchanged.
    ''' </summary>
    Private Function GetkWAlarmLimitsAndValue(ByVal voltTrfRatio As Integer,
                                              ByVal valComponent As Integer, ByVal compRegMaxValue As Integer) As Integer()
        Dim AlarmLimList(1) As Integer

        Try
            If voltTrfRatio > 999 Then 'primary and secondary >999
                ' An overflow here returns {0, 0}. An overflow on the next line returns the scaled
                ' limit with 0 as the value.
                AlarmLimList(0) = CInt((voltTrfRatio * compRegMaxValue) / 100) 'MAXkW
                AlarmLimList(1) = CInt((voltTrfRatio * valComponent) / 100) 'kW
            Else
                AlarmLimList(0) = compRegMaxValue 'MAXkW
                AlarmLimList(1) = valComponent 'kW
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_410/GetkWAlarmLimitsAndValue()-->" & vbNewLine & ex.Message,
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return AlarmLimList

    End Function 'End GetkWAlarmLimitsAndValue

    ''' <summary>
    ''' The inverse of the scaling above: value*100/ratio, rounded by CInt with halves to even. For
    ''' example, 46000 with ratio 2000 gives 2300. Division by zero cannot happen because this
    ''' branch needs a ratio above 999. An overflow in valComponent*100 makes the function return 0.
    ''' </summary>
    Private Function GetAlarmsCompRegValue(ByVal voltTrfRatio As Integer, ByVal valComponent As Integer) As Integer

        Dim retVal As Integer = 0
        Dim iValue As Integer
        Try
            If voltTrfRatio > 999 Then 'primary and secondary >999
                iValue = valComponent * 100
                iValue = CInt(iValue / voltTrfRatio)
                retVal = iValue
            Else
                retVal = valComponent
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_410/GetAlarmsCompRegValue() -->" & vbNewLine & ex.Message,
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return retVal

    End Function 'End GetAlarmsCompRegValue

    ''' <summary>
    ''' Computes exactly what GetAlarmsCompRegValue computes, with the same rounding and the same 0
    ''' result on overflow.
    ''' </summary>
    Private Function GetkWAlarmsCompRegValue(ByVal voltTrfRatio As Integer, ByVal valComponent As Integer) As Integer

        Dim retVal As Integer = 0
        Dim iValue As Integer
        Try
            If voltTrfRatio > 999 Then 'primary and secondary >999
                iValue = valComponent * 100
                iValue = CInt(iValue / voltTrfRatio)
                retVal = iValue
            Else
                retVal = valComponent
            End If
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_410/GetkWAlarmsCompRegValue() -->" & vbNewLine & ex.Message,
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return retVal

    End Function 'End GetkWAlarmsCompRegValue

    Private Sub SetAlarmsLimitsAndValue()

        Try

            MessageBox.Show("Run SetAlarmsLimitsAndValue()")
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_410/SetAlarmsLimitsAndValue() -->" & vbNewLine & ex.Message,
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub 'End SetAlarmsLimitsAndValue()

    ''' <summary>
    ''' Checks only controls nested exactly eight levels below the form and returns the ReadValue of
    ''' the first one whose Name matches. Returns 0 if nothing matches, or if the match is not a
    ''' DK_ComboControl, since the failed cast is caught.
    ''' </summary>
    Private Function GetDynamicCompCCntrlValue(ByVal compName As String) As Integer
        Dim tmpValue As Integer
        Try
            Dim comCCnt As New DK_MultiControls.DK_ComboControl
            For Each cntrl As Control In Me.Controls
                For Each cntrlR As Control In cntrl.Controls
                    For Each cntrlRR As Control In cntrlR.Controls
                        For Each cntrlRRR As Control In cntrlRR.Controls
                            For Each cntrlRRRR As Control In cntrlRRR.Controls
                                For Each cntrlRRRRR As Control In cntrlRRRR.Controls
                                    For Each cntrlRRRRRR As Control In cntrlRRRRR.Controls
                                        For Each cntrlRRRRRRR As Control In cntrlRRRRRR.Controls
                                            If cntrlRRRRRRR.Name = compName Then
                                                comCCnt = CType(cntrlRRRRRRR, DK_MultiControls.DK_ComboControl)
                                                tmpValue = comCCnt.ReadValue
                                                Return tmpValue
                                            End If
                                        Next
                                    Next
                                Next
                            Next
                        Next
                    Next
                Next
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_410/GetDynamicCompValue()-->" & vbNewLine & ex.Message,
                                MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return tmpValue

    End Function

    Private Sub Btn_WriteDataLogToFile_Click(sender As System.Object, e As System.EventArgs) Handles Btn_WriteDataLogToFile.Click
        ' Queues the file write as a job instead of doing it inside the click handler.
        AddJob(Jobs.WriteFlashDataLog, 1, False)
    End Sub

End Class
End Namespace
