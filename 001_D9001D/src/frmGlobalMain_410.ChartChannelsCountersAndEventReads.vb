' Lets the user pick which harmonic and THD series show in the legends, set and reset meter
' counters, and read the device's event log into a grid. Every device exchange follows the same
' order: it fills the shared MBRegisterDataVar or MBWrRegBuf, calls SetMBVars with a register
' address and count, then calls a Glb_ read or write routine, which reports success as 1. Reads
' land in the shared MBRdRegBuf, which is cleared before each read. Counter writes and resets
' first call UnLockDevCnfgRdPassWord and go on only when it returns 1. The event read fetches one
' 32-register record per index into Records, and LoadEvents then puts them in order and binds them
' to Dgv_Events.
Imports System.Threading
Imports AquaGauge
Imports DK_MultiControls
Imports System.IO.Ports.SerialPort
Imports D9001D.frmGlobalMain_410.Obis
Imports System.Runtime.InteropServices

Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the chosen color to both the IN series of Chart_THD and the button's background, so
    ''' the button shows the current series color. Cancelling the dialog changes neither.
    ''' </summary>
    Private Sub Btn_SelectTHDColor9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SelectTHDColor9.Click
        If Color_Dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Chart_THD.Series("IN").Color = Color_Dialog.Color
            Btn_SelectTHDColor9.BackColor = Color_Dialog.Color
        End If
    End Sub

#Region "Harmonic Charts"

    ''' <summary>
    ''' Stores the L1 flag at index 0 of HarmonicScopeChannles and mirrors it on the legend of
    ''' series V1. Only checking the box sends the channel index, 0, to register 16405; unchecking
    ''' sends nothing. The 100 ms sleep runs in both cases and blocks the UI thread.
    ''' </summary>
    Private Sub Chk_Harmonics_L1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_L1.CheckedChanged
        HarmonicScopeChannles(0) = Chk_Harmonics_L1.Checked
        Chart1.Series("V1").IsVisibleInLegend = Chk_Harmonics_L1.Checked
        If HarmonicScopeChannles(0) Then
            MBRegisterDataVar = 0
            SetMBVars(16405, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Same pattern as the L1 handler, with slot 1, series V2 and the value 1 written to register
    ''' 16405.
    ''' </summary>
    Private Sub Chk_Harmonics_L2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_L2.CheckedChanged
        HarmonicScopeChannles(1) = Chk_Harmonics_L2.Checked
        Chart1.Series("V2").IsVisibleInLegend = Chk_Harmonics_L2.Checked
        If HarmonicScopeChannles(1) Then
            MBRegisterDataVar = 1
            SetMBVars(16405, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 2, series V3 and the value 2.
    ''' </summary>
    Private Sub Chk_Harmnonics_L3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_L3.CheckedChanged
        HarmonicScopeChannles(2) = Chk_Harmonics_L3.Checked
        Chart1.Series("V3").IsVisibleInLegend = Chk_Harmonics_L3.Checked
        If HarmonicScopeChannles(2) Then
            MBRegisterDataVar = 2
            SetMBVars(16405, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 3, series U12 and the value 3.
    ''' </summary>
    Private Sub Chk_Harmonics_U12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_U12.CheckedChanged
        HarmonicScopeChannles(3) = Chk_Harmonics_U12.Checked
        Chart1.Series("U12").IsVisibleInLegend = Chk_Harmonics_U12.Checked
        If HarmonicScopeChannles(3) Then
            MBRegisterDataVar = 3
            SetMBVars(16405, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 4, series U23 and the value 4.
    ''' </summary>
    Private Sub Chk_Harmonics_U23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_U23.CheckedChanged
        HarmonicScopeChannles(4) = Chk_Harmonics_U23.Checked
        Chart1.Series("U23").IsVisibleInLegend = Chk_Harmonics_U23.Checked
        If HarmonicScopeChannles(4) Then
            MBRegisterDataVar = 4
            SetMBVars(16405, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 5, series U31 and the value 5.
    ''' </summary>
    Private Sub Chk_Harmonics_U31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_U31.CheckedChanged
        HarmonicScopeChannles(5) = Chk_Harmonics_U31.Checked
        Chart1.Series("U31").IsVisibleInLegend = Chk_Harmonics_U31.Checked
        If HarmonicScopeChannles(5) Then
            MBRegisterDataVar = 5
            SetMBVars(16405, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 6, series I1 and the value 6.
    ''' </summary>
    Private Sub Chk_Harmonics_I1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I1.CheckedChanged
        HarmonicScopeChannles(6) = Chk_Harmonics_I1.Checked
        Chart1.Series("I1").IsVisibleInLegend = Chk_Harmonics_I1.Checked
        If HarmonicScopeChannles(6) Then
            MBRegisterDataVar = 6
            SetMBVars(16405, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 7, series I2 and the value 7.
    ''' </summary>
    Private Sub Chk_Harmonics_I2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I2.CheckedChanged
        HarmonicScopeChannles(7) = Chk_Harmonics_I2.Checked
        Chart1.Series("I2").IsVisibleInLegend = Chk_Harmonics_I2.Checked
        If HarmonicScopeChannles(7) Then
            MBRegisterDataVar = 7
            SetMBVars(16405, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 8, series I3 and the value 8.
    ''' </summary>
    Private Sub Chk_Harmonics_I3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I3.CheckedChanged
        HarmonicScopeChannles(8) = Chk_Harmonics_I3.Checked
        Chart1.Series("I3").IsVisibleInLegend = Chk_Harmonics_I3.Checked
        If HarmonicScopeChannles(8) Then
            MBRegisterDataVar = 8
            SetMBVars(16405, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Same pattern, with slot 9, series IN and the value 9. Slots 0 to 9 follow the same series
    ''' order as the THD handlers below.
    ''' </summary>
    Private Sub Chk_Harmonics_IN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_IN.CheckedChanged
        HarmonicScopeChannles(9) = Chk_Harmonics_IN.Checked
        Chart1.Series("IN").IsVisibleInLegend = Chk_Harmonics_IN.Checked
        If HarmonicScopeChannles(9) Then
            MBRegisterDataVar = 9
            SetMBVars(16405, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub
#End Region

#Region "Harmonic THD"

    ''' <summary>
    ''' Unlike the harmonic handlers, the THD handlers only store the flag in HarmonicTHDChannels
    ''' and set legend visibility on Chart_THD. They send nothing to the device and do not sleep.
    ''' Slot 0 is V1.
    ''' </summary>
    Private Sub Chk_THD_V1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_THD_V1.CheckedChanged
        HarmonicTHDChannels(0) = Chk_THD_V1.Checked
        Chart_THD.Series("V1").IsVisibleInLegend = Chk_THD_V1.Checked
    End Sub

    ''' <summary>
    ''' Slot 1 is V2.
    ''' </summary>
    Private Sub Chk_THD_V2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_THD_V2.CheckedChanged
        HarmonicTHDChannels(1) = Chk_THD_V2.Checked
        Chart_THD.Series("V2").IsVisibleInLegend = Chk_THD_V2.Checked
    End Sub
    ''' <summary>
    ''' Slot 2 is V3.
    ''' </summary>
    Private Sub Chk_THD_V3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_THD_V3.CheckedChanged
        HarmonicTHDChannels(2) = Chk_THD_V3.Checked
        Chart_THD.Series("V3").IsVisibleInLegend = Chk_THD_V3.Checked
    End Sub

    ''' <summary>
    ''' Slot 3 is U12.
    ''' </summary>
    Private Sub Chk_THD_U12_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_THD_U12.CheckedChanged
        HarmonicTHDChannels(3) = Chk_THD_U12.Checked
        Chart_THD.Series("U12").IsVisibleInLegend = Chk_THD_U12.Checked
    End Sub

    ''' <summary>
    ''' Slot 4 is U23.
    ''' </summary>
    Private Sub Chk_THD_U23_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_THD_U23.CheckedChanged
        HarmonicTHDChannels(4) = Chk_THD_U23.Checked
        Chart_THD.Series("U23").IsVisibleInLegend = Chk_THD_U23.Checked
    End Sub
    ''' <summary>
    ''' Slot 5 is U31.
    ''' </summary>
    Private Sub Chk_THD_U31_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_THD_U31.CheckedChanged
        HarmonicTHDChannels(5) = Chk_THD_U31.Checked
        Chart_THD.Series("U31").IsVisibleInLegend = Chk_THD_U31.Checked
    End Sub


    ''' <summary>
    ''' Slot 6 is I1.
    ''' </summary>
    Private Sub Chk_THD_I1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_THD_I1.CheckedChanged
        HarmonicTHDChannels(6) = Chk_THD_I1.Checked
        Chart_THD.Series("I1").IsVisibleInLegend = Chk_THD_I1.Checked
    End Sub
    ''' <summary>
    ''' Slot 7 is I2.
    ''' </summary>
    Private Sub Chk_THD_I2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_THD_I2.CheckedChanged
        HarmonicTHDChannels(7) = Chk_THD_I2.Checked
        Chart_THD.Series("I2").IsVisibleInLegend = Chk_THD_I2.Checked
    End Sub
    ''' <summary>
    ''' Slot 8 is I3.
    ''' </summary>
    Private Sub Chk_THD_I3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_THD_I3.CheckedChanged
        HarmonicTHDChannels(8) = Chk_THD_I3.Checked
        Chart_THD.Series("I3").IsVisibleInLegend = Chk_THD_I3.Checked
    End Sub
    ''' <summary>
    ''' Slot 9 is IN.
    ''' </summary>
    Private Sub Chk_THD_IN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_THD_IN.CheckedChanged
        HarmonicTHDChannels(9) = Chk_THD_IN.Checked
        Chart_THD.Series("IN").IsVisibleInLegend = Chk_THD_IN.Checked
    End Sub

#End Region

#Region "Counters"

    ''' <summary>
    ''' Prompts for a counter value, checks it in two stages, and shows one message box for each
    ''' outcome. Any exception, including one from the scaling below, ends in the same failure
    ''' message.
    ''' </summary>
    Private Sub Write_CounterValue(ByVal tmpMultiply As Integer, ByVal tmpAddr As UInt16)
        Try
            Dim CVal As UInt32 = 0
            Dim strVal As String
            ' When the box is cancelled or left empty, InputBox returns an empty string. That
            ' fails IsNumeric and gives the "Non Numeric" message.
            strVal = InputBox("Set Counter Value :", "Rainbow Plus")
            If IsNumeric(strVal) Then
                ' Numeric text that IsUint32 rejects gets the "must be a decimal" message. The
                ' TryParse result on the next line is not checked, so the parse depends on
                ' IsUint32 having already accepted the text.
                If IsUint32(strVal) Then
                    UInt32.TryParse(strVal, CVal)
                    ' The typed value is scaled before it is sent, so typing 5 with a multiplier
                    ' of 10 writes 50. The product is computed as a Long and narrowed to UInt32,
                    ' so a result above UInt32.MaxValue raises an overflow. The Catch then
                    ' reports the update as failed.
                    If Write_CounterValueUint32(CVal * tmpMultiply, tmpAddr) Then
                        MsgBox("Counter Value Succesfully Updated")
                    Else
                        MsgBox("Counter Value Update Failed")
                    End If
                Else
                    MsgBox("Value must be a decimal")
                End If
            Else
                MsgBox("Non Numeric Value Typed")
            End If
        Catch ex As Exception
            MsgBox("Counter Value Update Failed")
        End Try
    End Sub

    ''' <summary>
    ''' Writes a 32-bit counter in three steps: unlock, send the value as two words to register
    ''' 4096, then write 43690 to the counter's own address. Any step not returning 1, or any
    ''' exception, gives False, and the later steps are skipped.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInt32, ByVal Addr As UInt16) As Boolean
        Try
            Dim ModBusRdState As Integer = UnLockDevCnfgRdPassWord()
            If ModBusRdState = 1 Then
                ' Splits the value into words, with the high word in slot 1 and the low word in
                ' slot 0. For example, 70000 is 0x11170, which gives a high word of 1 and a low
                ' word of 4464. In VB the shift binds tighter than And, so the mask applies to the
                ' shifted value.
                MBWrRegBuf(1) = CVal >> 16 And &HFFFF
                MBWrRegBuf(0) = CVal And &HFFFF
                ' Both words go out in one multi-register write starting at 4096, so the two
                ' buffer slots must be filled before this call.
                SetMBVars(4096, 2, 1)
                ModBusRdState = Glb_WriteMultiRegister()
                If ModBusRdState = 1 Then
                    MBRegisterDataVar = 43690
                    SetMBVars(Addr, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Every counter button passes a multiplier of 10 and its own address. The addresses run 16392
    ''' to 16395 and then 16397 to 16400, skipping 16396.
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kWImp1_Set.Click
        Write_CounterValue(10, 16392)
    End Sub
    Private Sub Btn_Counters_kWExp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kWExp1_Set.Click
        Write_CounterValue(10, 16393)
    End Sub
    Private Sub Btn_Counters_kVArInd1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kVArInd1_Set.Click
        Write_CounterValue(10, 16394)
    End Sub
    Private Sub Btn_Counters_kVArCap1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kVArCap1_Set.Click
        Write_CounterValue(10, 16395)
    End Sub
    Private Sub Btn_Counters_kWImp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kWImp2_Set.Click
        Write_CounterValue(10, 16397)
    End Sub
    Private Sub Btn_Counters_kWExp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kWExp2_Set.Click
        Write_CounterValue(10, 16398)
    End Sub
    Private Sub Btn_Counters_kVArInd2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kVArInd2_Set.Click
        Write_CounterValue(10, 16399)
    End Sub
    Private Sub Btn_Counters_kVArCap2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_kVArCap2_Set.Click
        Write_CounterValue(10, 16400)
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, writes the values 92 to 106 to register 16387, one write each.
    ''' Answering No sends nothing.
    ''' </summary>
    Private Sub Btn_Reset_MinCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Reset_MinCounters.Click
        Dim Answer = MessageBox.Show("This Action will reset Minimum values, Are you sure?",
                                     "Rainbow Plus", MessageBoxButtons.YesNo)
        If Answer = Windows.Forms.DialogResult.Yes Then
            If ResetCounters(16387, 15, 92) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlocks once, then writes startIndx, startIndx + 1, and so on up to startIndx + cCount - 1
    ''' to the same register Addr. The first failed write returns False, and writes already sent are
    ''' not undone. A cCount of 0 returns True after only the unlock. There is no Try here, so
    ''' exceptions reach the caller.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Integer, ByVal cCount As Integer, ByVal startIndx As Integer) As Boolean
        Dim ModBusRdState As Integer = UnLockDevCnfgRdPassWord()
        If ModBusRdState = 1 Then
            For x = 0 To cCount - 1
                MBRegisterDataVar = x + startIndx
                SetMBVars(Addr, 1, 1)
                If Glb_WriteSingleRegister() <> 1 Then Return False
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same as the minimum reset, but writes 107 to 121. This range follows directly after the
    ''' minimum range of 92 to 106.
    ''' </summary>
    Private Sub Btn_Reset_MaxCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Reset_MaxCounters.Click
        Dim Answer = MessageBox.Show("This Action will reset Maximum values, Are you sure?",
                                     "Rainbow Plus", MessageBoxButtons.YesNo)
        If Answer = Windows.Forms.DialogResult.Yes Then
            If ResetCounters(16387, 15, 107) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Hands the export to AddJob with the arguments 6, 1 and False. No file is written inside this
    ''' handler.
    ''' </summary>
    Private Sub Btn_WriteEventsToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WriteEventsToFile.Click
        AddJob(6, 1, False)

    End Sub

    ''' <summary>
    ''' Saves whether Tmr_Scada was running, stops it during the synchronous read, and puts it back
    ''' afterwards. The four read/write buttons are then set to True, whatever they were before the
    ''' read.
    ''' </summary>
    Private Sub Btn_ReadEventLogFromDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadEventLogFromDevice.Click
        Dim TmrScadaEnableSts As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        Btn_RdFrmDev.Enabled = False : Btn_WrToDev.Enabled = False
        Btn_RdFrmFile.Enabled = False : Btn_WrToFile.Enabled = False
        Read_EventsFromDevice()
        Tmr_Scada.Enabled = TmrScadaEnableSts : Btn_RdFrmDev.Enabled = True
        Btn_WrToDev.Enabled = True : Btn_RdFrmFile.Enabled = True
        Btn_WrToFile.Enabled = True
    End Sub

    ''' <summary>
    ''' Saves the enabled state of the buttons and menu item, then disables them while the read
    ''' runs. BtMdTlStrpMnItmSts is not declared in this method, so the saved menu state lives
    ''' outside it.
    ''' </summary>
    Private Sub Read_EventsFromDevice()
        Dim BtRdFrmFileEnableSts As Boolean
        Dim BtRdFrmDevEnableSts As Boolean
        Dim BtWrToDevEnableSts As Boolean
        Dim BtWrToFileEnableSts As Boolean
        Dim BtReadDataLogFromDeviceSts As Boolean
        Dim BtWriteDataLogToFileSts As Boolean

        BtRdFrmFileEnableSts = Btn_RdFrmFile.Enabled
        BtRdFrmDevEnableSts = Btn_RdFrmDev.Enabled
        BtWrToDevEnableSts = Btn_WrToDev.Enabled
        BtWrToFileEnableSts = Btn_WrToFile.Enabled
        BtReadDataLogFromDeviceSts = Btn_ReadDataLogFromDevice.Enabled
        BtWriteDataLogToFileSts = Btn_WriteDataLogToFile.Enabled
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Btn_ReadDataLogFromDevice.Enabled = False : Btn_WriteDataLogToFile.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False : Btn_WriteEventsToFile.Enabled = False

        Dim ModBusRdState As Integer
        Dim StrtReg As UInt16
        Dim tmpEvent As EventLog
        Dim tmpCntr As Integer

        ' The number of records depends on the software version: 3.5 or lower reads 35 records,
        ' anything newer reads 227. LoadEvents reuses maxRecordNum for its ordering.
        If getSwVersion() <= 3.5 Then
            maxRecordNum = 35
        Else
            maxRecordNum = 227
        End If

        Try
            ModBusRdState = 0
            ' A single read of register 21159 gives the event index pointer. Records and the grid
            ' are only cleared once this read succeeds.
            StrtReg = 21159
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(StrtReg, 1, 1)
            ModBusRdState = Glb_ReadHoldingRegister()

            ' This runs before the pointer result is checked. Every exit path below calls
            ' SetPrgrssBrVal with False.
            SetPrgrssBrVal(True, 768, maxRecordNum, 1, 0)

            If ModBusRdState = 1 Then
                ' LoadEvents treats this value as the position of the newest record. It must lie
                ' from 0 to maxRecordNum - 1. Otherwise Records(i) throws inside LoadEvents, whose
                ' Catch leaves the grid unbound.
                EventIndexPointer = MBRdRegBuf(0)
                Dgv_Events.DataSource = Nothing
                Dgv_Events.Rows.Clear()
                Records.Clear()
                ' Fetches each record in two steps: write the record index to register 16389, then
                ' read 32 registers starting at 4096. The block read depends on that index write
                ' having succeeded just before it.
                For tmpCntr = 0 To maxRecordNum - 1
                    MBRegisterDataVar = tmpCntr
                    SetMBVars(16389, 1, 1)

                    TlStrp_ReadState.Text = "Event Read Started"

                    ModBusRdState = Glb_WriteSingleRegister()
                    If ModBusRdState = 1 Then
                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                        SetMBVars(4096, 32, 1)
                        ModBusRdState = Glb_ReadHoldingRegister()
                        If ModBusRdState = 1 Then
                            tmpEvent = New EventLog(1)
                            ' Records are appended in index order, so Records(k) holds device
                            ' record k. LoadEvents relies on this when it reorders them.
                            Resolve_EventLogRawData(tmpEvent, MBRdRegBuf)
                            Records.Add(tmpEvent)
                        Else
                            Btn_ReadEventLogFromDevice.Enabled = True
                            SetPrgrssBrVal(False, 64, 32, 1, 0)
                            TlStrp_ReadState.Text = "Event Read Fail"
                            Btn_RdFrmFile.Enabled = BtRdFrmFileEnableSts
                            Btn_RdFrmDev.Enabled = BtRdFrmDevEnableSts
                            Btn_WrToDev.Enabled = BtWrToDevEnableSts
                            Btn_WrToFile.Enabled = BtWrToFileEnableSts
                            Btn_ReadDataLogFromDevice.Enabled = BtReadDataLogFromDeviceSts
                            Btn_WriteDataLogToFile.Enabled = BtWriteDataLogToFileSts
                            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                            Exit Sub
                        End If
                    Else
                        Btn_ReadEventLogFromDevice.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Event Read Fail"
                        Btn_RdFrmFile.Enabled = BtRdFrmFileEnableSts
                        Btn_RdFrmDev.Enabled = BtRdFrmDevEnableSts
                        Btn_WrToDev.Enabled = BtWrToDevEnableSts
                        Btn_WrToFile.Enabled = BtWrToFileEnableSts
                        Btn_ReadDataLogFromDevice.Enabled = BtReadDataLogFromDeviceSts
                        Btn_WriteDataLogToFile.Enabled = BtWriteDataLogToFileSts
                        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                        Exit Sub
                    End If
                Next
                ' The completion UI updates run only while the form is not disposed. LoadEvents
                ' then binds the grid.
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    LoadEvents()
                    Btn_ReadEventLogFromDevice.Enabled = True
                    Btn_WriteEventsToFile.Enabled = True
                    TlStrp_ReadState.Text = "Event Read Finished"
                End If
            Else
                ' When the pointer read fails, nothing is cleared, and execution falls through to
                ' the restore below.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                Btn_ReadEventLogFromDevice.Enabled = True
                TlStrp_ReadState.Text = "Event Read Fail"
            End If
        Catch ex As Exception
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_ReadEventLogFromDevice.Enabled = True
        End Try
        ' Restores the saved states after a normal finish, a failed pointer read or an exception.
        ' The two in-loop failures restore their own states before Exit Sub.
        Btn_RdFrmFile.Enabled = BtRdFrmFileEnableSts
        Btn_RdFrmDev.Enabled = BtRdFrmDevEnableSts
        Btn_WrToDev.Enabled = BtWrToDevEnableSts
        Btn_WrToFile.Enabled = BtWrToFileEnableSts
        Btn_ReadDataLogFromDevice.Enabled = BtReadDataLogFromDeviceSts
        Btn_WriteDataLogToFile.Enabled = BtWriteDataLogToFileSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    'Event Related Subs
    'Fill record Log
    Private Sub Resolve_EventLogRawData(ByRef eventLog As EventLog, ByRef RawData() As UInt16)
        ' Decodes one 32-register block into the record's fields, using byte 0 or 1 of a register
        ' for 8-bit fields. RawData must hold at least 32 entries. The Catch swallows errors, so
        ' fields set before a failure keep their values and the rest keep their defaults.
        Dim sum As Integer
        Dim i, j As Integer
        Try

            '0 ,1
            eventLog.RecordTime = Convert_MBUshortToUint32(RawData, 0)
            '2
            eventLog.Evnt = Convert_MBUshortToUint8(RawData, 2, 0)
            ' The event code and its argument share register 2, one byte each.
            eventLog.Arg = Convert_MBUshortToUint8(RawData, 2, 1)

            '3
            eventLog.InputStates(0) = Convert_MBUshortToUint8(RawData, 3, 0)
            '4
            eventLog.OutStates(0) = Convert_MBUshortToUint8(RawData, 4, 0)
            ' The three output state bytes come from both bytes of register 4 and the low byte of
            ' register 5.
            eventLog.OutStates(1) = Convert_MBUshortToUint8(RawData, 4, 1)
            '5
            eventLog.OutStates(2) = Convert_MBUshortToUint8(RawData, 5, 0)


            'Resolve Electrical Values
            '4
            eventLog.R_V1 = RawData(4)
            '5
            eventLog.R_V2 = RawData(5)
            '6
            eventLog.R_V3 = RawData(6)
            '7
            eventLog.R_U12 = RawData(7)
            '8
            eventLog.R_U23 = RawData(8)
            '9
            eventLog.R_U31 = RawData(9)
            '10
            eventLog.R_I1 = RawData(10)
            '11
            eventLog.R_I2 = RawData(11)
            '12
            eventLog.R_I3 = RawData(12)
            '13
            eventLog.R_Freq = RawData(13)
            '14
            '15
            '16
            eventLog.R_TotP = Convert_Uint16ToInt16(RawData(14)) + Convert_Uint16ToInt16(RawData(15)) + Convert_Uint16ToInt16(RawData(16))

            '18
            '19
            '20
            eventLog.R_TotQ = Convert_Uint16ToInt16(RawData(18)) + Convert_Uint16ToInt16(RawData(19)) + Convert_Uint16ToInt16(RawData(20))
            '22
            eventLog.R_TotS = RawData(22)
            '23
            eventLog.R_Cos = RawData(23)
            ' Alarm bits are read as a 32-bit value starting at register 25.
            eventLog.AlarmBits = Convert_MBUshortToUint32(RawData, 25)

            'Resolve THDs Values
            eventLog.R_THD(0) = Convert_MBUshortToUint8(RawData, 27, 0)
            ' Nine THD bytes fill registers 27 to 30 completely and use only the low byte of
            ' register 31.
            eventLog.R_THD(1) = Convert_MBUshortToUint8(RawData, 27, 1)
            eventLog.R_THD(2) = Convert_MBUshortToUint8(RawData, 28, 0)
            eventLog.R_THD(3) = Convert_MBUshortToUint8(RawData, 28, 1)
            eventLog.R_THD(4) = Convert_MBUshortToUint8(RawData, 29, 0)
            eventLog.R_THD(5) = Convert_MBUshortToUint8(RawData, 29, 1)
            eventLog.R_THD(6) = Convert_MBUshortToUint8(RawData, 30, 0)
            eventLog.R_THD(7) = Convert_MBUshortToUint8(RawData, 30, 1)
            eventLog.R_THD(8) = Convert_MBUshortToUint8(RawData, 31, 0)

            'Calculate CRC
            sum = 0
            ' Adds both bytes of all 32 registers, 64 bytes in total, and keeps the low 8 bits.
            ' For example, a byte sum of 300 gives 300 And 255 = 44. A sum of 0 is stored as 118
            ' instead.
            For i = 0 To 31
                For j = 0 To 1
                    sum = sum + Convert_MBUshortToUint8(RawData, i, j)
                Next
            Next i
            If sum = 0 Then
                eventLog.R_CRC = 118
            Else
                eventLog.R_CRC = sum And &HFF
            End If
        Catch ex As Exception
        End Try
    End Sub

    ' Write to Debug Terminal
    Private Sub printEventRecordRawData(eventLog As EventLog, indeks As Integer)
        ' Writes one console line per record, prefixed by its display number. The date comes from
        ' Resolve_EventDate. The input states, output states, alarm bits and CRC are not printed.
        Console.WriteLine()
        Console.Write("  Indeks   " + indeks.ToString)
        Console.Write("  RecordTime   " + Resolve_EventDate(eventLog.RecordTime))
        Console.Write("  Evnt   " + eventLog.Evnt.ToString)
        Console.Write("  Arg   " + eventLog.Arg.ToString)
        Console.Write("  R_V1   " + eventLog.R_V1.ToString)
        Console.Write("  R_V2   " + eventLog.R_V2.ToString)
        Console.Write("  R_V3   " + eventLog.R_V3.ToString)
        Console.Write("  R_U12   " + eventLog.R_U12.ToString)
        Console.Write("  R_U23   " + eventLog.R_U23.ToString)
        Console.Write("  R_U31   " + eventLog.R_U31.ToString)
        Console.Write("  R_I1   " + eventLog.R_I1.ToString)
        Console.Write("  R_I2   " + eventLog.R_I2.ToString)
        Console.Write("  R_I3   " + eventLog.R_I3.ToString)
        Console.Write("  R_Freq   " + eventLog.R_Freq.ToString)
        Console.Write("  R_TotP   " + eventLog.R_TotP.ToString)
        Console.Write("  R_TotQ   " + eventLog.R_TotQ.ToString)
        Console.Write("  R_TotS   " + eventLog.R_TotS.ToString)
        Console.Write("  R_Cos   " + eventLog.R_Cos.ToString)
        Console.Write("  R_THD(0)   " + eventLog.R_THD(0).ToString)
        Console.Write("  R_THD(1)   " + eventLog.R_THD(1).ToString)
        Console.Write("  R_THD(2)   " + eventLog.R_THD(2).ToString)
        Console.Write("  R_THD(3)   " + eventLog.R_THD(3).ToString)
        Console.Write("  R_THD(4)   " + eventLog.R_THD(4).ToString)
        Console.Write("  R_THD(5)   " + eventLog.R_THD(5).ToString)
        Console.Write("  R_THD(6)   " + eventLog.R_THD(6).ToString)
        Console.Write("  R_THD(7)   " + eventLog.R_THD(7).ToString)
        Console.Write("  R_THD(8)   " + eventLog.R_THD(8).ToString)
        Console.WriteLine()
    End Sub

    'Create Event Table
    Private Sub Init_EventsTable()
        ' Builds the 15-column Events table and adds it to EventsDataSet. LoadEvents always uses
        ' Tables(0), so this must run first, and this table must be the first table in the set.
        Dim tmpTb As DataTable = New DataTable("Events")
        tmpTb.Columns.Add("Event No", GetType(Integer))
        tmpTb.Columns.Add("Date", GetType(String))
        tmpTb.Columns.Add("Type", GetType(String))
        tmpTb.Columns.Add("Alarms", GetType(String))
        tmpTb.Columns.Add("Phase - N", GetType(String))
        tmpTb.Columns.Add("Phase-Phase", GetType(String))
        tmpTb.Columns.Add("Currents", GetType(String))
        tmpTb.Columns.Add("Freq", GetType(String))
        tmpTb.Columns.Add("Total P", GetType(String))
        tmpTb.Columns.Add("Total Q", GetType(String))
        tmpTb.Columns.Add("Total S", GetType(String))
        tmpTb.Columns.Add("Cos", GetType(String))
        tmpTb.Columns.Add("THD-V", GetType(String))
        tmpTb.Columns.Add("THD-U", GetType(String))
        tmpTb.Columns.Add("THD-I", GetType(String))
        EventsDataSet.Tables.Add(tmpTb)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from Records. The grid is detached before RecordsSorted and the table are
    ''' cleared, and rebound only after every row is added. A failure anywhere is swallowed, leaving
    ''' the grid unbound.
    ''' </summary>
    Private Sub LoadEvents()
        Try

            Dim i As Integer
            Dgv_Events.DataSource = Nothing
            RecordsSorted.Clear()
            EventsDataSet.Tables(0).Clear()

            ' Sort descending by index
            For i = EventIndexPointer To 0 Step -1
                RecordsSorted.Add(Records(i))
            Next
            For i = maxRecordNum - 1 To EventIndexPointer + 1 Step -1
                RecordsSorted.Add(Records(i))
            Next

            ' Rows are numbered from 1 in sorted order. Each record is passed to
            ' Resolve_EventLogData together with Tables(0) and also printed to the console.
            i = 1
            For Each EventLogRecord As EventLog In RecordsSorted
                Resolve_EventLogData(EventsDataSet.Tables(0), EventLogRecord, i, LogType.EventLog)
                printEventRecordRawData(EventLogRecord, i)
                i += 1
            Next

            Dgv_Events.DataSource = EventsDataSet.Tables(0)

        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
