' Event handlers on the main form that set chart series colors, step the THD chart's vertical
' range, choose which harmonic and THD channels appear, write energy counter values to the device,
' reset minimum and maximum counters, and read the device's event log into Records. Every device
' exchange uses the same shared state: an address and count are set with SetMBVars, data is staged
' in MBRegisterDataVar or MBWrRegBuf, and a parameterless Glb_ call does the transfer, with 1
' meaning success and reads landing in MBRdRegBuf. Counter writes and resets call
' UnLockDevCnfgRdPassWord first and go on only when it returns 1. An event-log read selects each
' record by writing its index to &H4005, then reads a 32-register block from &H1000 that
' Resolve_EventLogRawData decodes. The button states are saved before that read and put back
' afterwards.
Imports System.Data.SqlTypes
Imports System.Data.OleDb

Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the shared Color_Dialog and acts only on OK, recoloring Chart1's "IN" series and
    ''' painting the button with the same color as a swatch. Cancel leaves both unchanged.
    ''' </summary>
    Private Sub Btn_SelectColor9_Click(sender As Object, e As EventArgs) Handles Btn_SelectColor9.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart1.Series("IN").Color = Color_Dialog.Color
            Btn_SelectColor9.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' THDScaleValue is capped at 7, so the axis maximum steps through 100 to 700. For example, 3
    ''' becomes 4 and the maximum becomes 400. At the cap the axis is still reassigned with the
    ''' unchanged value.
    ''' </summary>
    Private Sub Btn_THD_Scl_Up_Click(sender As Object, e As EventArgs) Handles Btn_THD_Scl_Up.Click
        If THDScaleValue < 7 Then
            THDScaleValue += 1
        End If
        Chart_THD.ChartAreas(0).AxisY.Maximum = (THDScaleValue * 100)
        ' THDScaleValue * 0 is always 0, so only the maximum changes with the scale.
        Chart_THD.ChartAreas(0).AxisY.Minimum = (THDScaleValue * 0)
    End Sub

    ''' <summary>
    ''' THDScaleValue has a floor of 1, so the smallest axis maximum is 100 and the range never
    ''' collapses to 0..0.
    ''' </summary>
    Private Sub Btn_THD_Scl_Down_Click(sender As Object, e As EventArgs) Handles Btn_THD_Scl_Down.Click
        If THDScaleValue > 1 Then
            THDScaleValue -= 1
        End If
        Chart_THD.ChartAreas(0).AxisY.Maximum = (THDScaleValue * 100)
        Chart_THD.ChartAreas(0).AxisY.Minimum = (THDScaleValue * 0)
    End Sub

    ''' <summary>
    ''' This handler and the eight after it follow the same pattern for Chart_THD. Each button owns
    ''' one series, in the order V1, V2, V3, U12, U23, U31, I1, I2, I3, IN, and is painted as its
    ''' swatch.
    ''' </summary>
    Private Sub Btn_SelectTHDColor_Click(sender As Object, e As EventArgs) Handles Btn_SelectTHDColor.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("V1").Color = Color_Dialog.Color
            Btn_SelectTHDColor.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor1_Click(sender As Object, e As EventArgs) Handles Btn_SelectTHDColor1.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("V2").Color = Color_Dialog.Color
            Btn_SelectTHDColor1.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor2_Click(sender As Object, e As EventArgs) Handles Btn_SelectTHDColor2.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("V3").Color = Color_Dialog.Color
            Btn_SelectTHDColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor3_Click(sender As Object, e As EventArgs) Handles Btn_SelectTHDColor3.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("U12").Color = Color_Dialog.Color
            Btn_SelectTHDColor3.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor4_Click(sender As Object, e As EventArgs) Handles Btn_SelectTHDColor4.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("U23").Color = Color_Dialog.Color
            Btn_SelectTHDColor4.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor5_Click(sender As Object, e As EventArgs) Handles Btn_SelectTHDColor5.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("U31").Color = Color_Dialog.Color
            Btn_SelectTHDColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor6_Click(sender As Object, e As EventArgs) Handles Btn_SelectTHDColor6.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("I1").Color = Color_Dialog.Color
            Btn_SelectTHDColor6.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor7_Click(sender As Object, e As EventArgs) Handles Btn_SelectTHDColor7.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("I2").Color = Color_Dialog.Color
            Btn_SelectTHDColor7.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor8_Click(sender As Object, e As EventArgs) Handles Btn_SelectTHDColor8.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("I3").Color = Color_Dialog.Color
            Btn_SelectTHDColor8.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor9_Click(sender As Object, e As EventArgs) Handles Btn_SelectTHDColor9.Click
        If Color_Dialog.ShowDialog() = DialogResult.OK Then
            Chart_THD.Series("IN").Color = Color_Dialog.Color
            Btn_SelectTHDColor9.BackColor = Color_Dialog.Color
        End If
    End Sub

    ''' <summary>
    ''' The slot in HarmonicScopeChannles and the legend entry follow the checkbox both ways. Only
    ''' checking writes to the device: the channel index goes to register &amp;H4015. Unchecking
    ''' sends nothing, so the register keeps the last index that was checked.
    ''' </summary>
    Private Sub Chk_Harmonics_L1_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Harmonics_L1.CheckedChanged
        HarmonicScopeChannles(0) = Chk_Harmonics_L1.Checked
        Chart1.Series("V1").IsVisibleInLegend = Chk_Harmonics_L1.Checked
        If HarmonicScopeChannles(0) Then
            ' The index is staged in the shared MBRegisterDataVar before the parameterless write
            ' call, so the order of these three lines must stay.
            MBRegisterDataVar = 0
            SetMBVars(&H4015, 1, 1)
            Glb_WriteSingleRegister()
        End If
        ' Blocks the UI thread for 100 ms on every toggle, including unchecking, where no write
        ' happened.
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' The remaining harmonic checkboxes repeat this with indices 1 to 9, in the same channel order
    ''' as the array slots. Checking any of them overwrites the single register &amp;H4015 with its
    ''' own index.
    ''' </summary>
    Private Sub Chk_Harmonics_L2_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Harmonics_L2.CheckedChanged
        HarmonicScopeChannles(1) = Chk_Harmonics_L2.Checked
        Chart1.Series("V2").IsVisibleInLegend = Chk_Harmonics_L2.Checked
        If HarmonicScopeChannles(1) Then
            MBRegisterDataVar = 1
            SetMBVars(&H4015, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, binds this method to Chk_Harmonics_L3.
    ''' </summary>
    Private Sub Chk_Harmnonics_L3_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Harmonics_L3.CheckedChanged
        HarmonicScopeChannles(2) = Chk_Harmonics_L3.Checked
        Chart1.Series("V3").IsVisibleInLegend = Chk_Harmonics_L3.Checked
        If HarmonicScopeChannles(2) Then
            MBRegisterDataVar = 2
            SetMBVars(&H4015, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    Private Sub Chk_Harmonics_U12_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Harmonics_U12.CheckedChanged
        HarmonicScopeChannles(3) = Chk_Harmonics_U12.Checked
        Chart1.Series("U12").IsVisibleInLegend = Chk_Harmonics_U12.Checked
        If HarmonicScopeChannles(3) Then
            MBRegisterDataVar = 3
            SetMBVars(&H4015, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    Private Sub Chk_Harmonics_U23_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Harmonics_U23.CheckedChanged
        HarmonicScopeChannles(4) = Chk_Harmonics_U23.Checked
        Chart1.Series("U23").IsVisibleInLegend = Chk_Harmonics_U23.Checked
        If HarmonicScopeChannles(4) Then
            MBRegisterDataVar = 4
            SetMBVars(&H4015, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    Private Sub Chk_Harmonics_U31_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Harmonics_U31.CheckedChanged
        HarmonicScopeChannles(5) = Chk_Harmonics_U31.Checked
        Chart1.Series("U31").IsVisibleInLegend = Chk_Harmonics_U31.Checked
        If HarmonicScopeChannles(5) Then
            MBRegisterDataVar = 5
            SetMBVars(&H4015, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    Private Sub Chk_Harmonics_I1_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Harmonics_I1.CheckedChanged
        HarmonicScopeChannles(6) = Chk_Harmonics_I1.Checked
        Chart1.Series("I1").IsVisibleInLegend = Chk_Harmonics_I1.Checked
        If HarmonicScopeChannles(6) Then
            MBRegisterDataVar = 6
            SetMBVars(&H4015, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    Private Sub Chk_Harmonics_I2_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Harmonics_I2.CheckedChanged
        HarmonicScopeChannles(7) = Chk_Harmonics_I2.Checked
        Chart1.Series("I2").IsVisibleInLegend = Chk_Harmonics_I2.Checked
        If HarmonicScopeChannles(7) Then
            MBRegisterDataVar = 7
            SetMBVars(&H4015, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    Private Sub Chk_Harmonics_I3_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Harmonics_I3.CheckedChanged
        HarmonicScopeChannles(8) = Chk_Harmonics_I3.Checked
        Chart1.Series("I3").IsVisibleInLegend = Chk_Harmonics_I3.Checked
        If HarmonicScopeChannles(8) Then
            MBRegisterDataVar = 8
            SetMBVars(&H4015, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    Private Sub Chk_Harmonics_IN_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Harmonics_IN.CheckedChanged
        HarmonicScopeChannles(9) = Chk_Harmonics_IN.Checked
        Chart1.Series("IN").IsVisibleInLegend = Chk_Harmonics_IN.Checked
        If HarmonicScopeChannles(9) Then
            MBRegisterDataVar = 9
            SetMBVars(&H4015, 1, 1)
            Glb_WriteSingleRegister()
        End If
        Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' The THD checkboxes only update HarmonicTHDChannels and the legend. Unlike the harmonic
    ''' checkboxes they send nothing to the device and do not sleep. Indices 0 to 9 follow the same
    ''' channel order.
    ''' </summary>
    Private Sub Chk_THD_V1_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_THD_V1.CheckedChanged
        HarmonicTHDChannels(0) = Chk_THD_V1.Checked
        Chart_THD.Series("V1").IsVisibleInLegend = Chk_THD_V1.Checked
    End Sub

    Private Sub Chk_THD_V2_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_THD_V2.CheckedChanged
        HarmonicTHDChannels(1) = Chk_THD_V2.Checked
        Chart_THD.Series("V2").IsVisibleInLegend = Chk_THD_V2.Checked
    End Sub

    Private Sub Chk_THD_V3_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_THD_V3.CheckedChanged
        HarmonicTHDChannels(2) = Chk_THD_V3.Checked
        Chart_THD.Series("V3").IsVisibleInLegend = Chk_THD_V3.Checked
    End Sub

    Private Sub Chk_THD_U12_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_THD_U12.CheckedChanged
        HarmonicTHDChannels(3) = Chk_THD_U12.Checked
        Chart_THD.Series("U12").IsVisibleInLegend = Chk_THD_U12.Checked
    End Sub

    Private Sub Chk_THD_U23_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_THD_U23.CheckedChanged
        HarmonicTHDChannels(4) = Chk_THD_U23.Checked
        Chart_THD.Series("U23").IsVisibleInLegend = Chk_THD_U23.Checked
    End Sub

    Private Sub Chk_THD_U31_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_THD_U31.CheckedChanged
        HarmonicTHDChannels(5) = Chk_THD_U31.Checked
        Chart_THD.Series("U31").IsVisibleInLegend = Chk_THD_U31.Checked
    End Sub

    Private Sub Chk_THD_I1_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_THD_I1.CheckedChanged
        HarmonicTHDChannels(6) = Chk_THD_I1.Checked
        Chart_THD.Series("I1").IsVisibleInLegend = Chk_THD_I1.Checked
    End Sub

    Private Sub Chk_THD_I2_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_THD_I2.CheckedChanged
        HarmonicTHDChannels(7) = Chk_THD_I2.Checked
        Chart_THD.Series("I2").IsVisibleInLegend = Chk_THD_I2.Checked
    End Sub

    Private Sub Chk_THD_I3_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_THD_I3.CheckedChanged
        HarmonicTHDChannels(8) = Chk_THD_I3.Checked
        Chart_THD.Series("I3").IsVisibleInLegend = Chk_THD_I3.Checked
    End Sub

    Private Sub Chk_THD_IN_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_THD_IN.CheckedChanged
        HarmonicTHDChannels(9) = Chk_THD_IN.Checked
        Chart_THD.Series("IN").IsVisibleInLegend = Chk_THD_IN.Checked
    End Sub

    ''' <summary>
    ''' Asks for a counter value and writes it scaled by tmpMultiply. With a multiplier of 10,
    ''' typing 1234 writes 12340. Any exception ends the method with a failure message to the user.
    ''' </summary>
    Private Sub Write_CounterValue(tmpMultiply As Integer, tmpAddr As UShort)
        Try
            Dim tmpInput As String
            Dim CounterVal As UInteger = 0
            tmpInput = InputBox("Set Counter Value :", "Rainbow Plus")
            ' IsNumeric alone also accepts forms such as "12.5" or "-3". The IsUint32 check below
            ' is the filter that limits input to whole values the UInteger can hold.
            If IsNumeric(tmpInput) Then
                If IsUint32(tmpInput) Then
                    ' The TryParse result is not checked because IsUint32 has already accepted the
                    ' text.
                    UInteger.TryParse(tmpInput, CounterVal)

                    ' UInteger times Integer is computed as Long and narrowed back to UInteger for
                    ' the call. The returned Boolean decides which message the user sees.
                    If Write_CounterValueUint32((CounterVal * tmpMultiply), tmpAddr) Then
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
    ''' Performs three steps in order: unlock, stage the 32-bit value in two registers at
    ''' &amp;H1000, then write &amp;HAAAA to the counter's own address. It returns True only when
    ''' every step returns 1, stops at the first step that fails, and returns False on any
    ''' exception.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInteger, ByVal Addr As UShort) As Boolean
        Try
            Dim Res_Val As Integer

            Res_Val = UnLockDevCnfgRdPassWord()
            If Res_Val = 1 Then
                ' >> binds tighter than And, so this is the high word. For 70000 (&H11170),
                ' MBWrRegBuf(1) = 1 and MBWrRegBuf(0) = &H1170 (4464), so the low word goes first.
                MBWrRegBuf(1) = CVal >> 16 And &HFFFF
                MBWrRegBuf(0) = CVal And &HFFFF
                ' Two registers from &H1000. The event-log reader below reads its 32-register
                ' record block from this same address.
                SetMBVars(&H1000, 2, 1)
                Res_Val = Glb_WriteMultiRegister()

                If Res_Val = 1 Then
                    ' The marker goes to the per-counter address only after the value is staged
                    ' successfully. Reordering these steps would send the marker before the value
                    ' exists at &H1000.
                    MBRegisterDataVar = &HAAAA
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
    ''' Each of the eight counter buttons passes multiplier 10 and its own address. The addresses
    ''' are &amp;H4008 to &amp;H400B for the first set and &amp;H400D to &amp;H4010 for the second.
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kWImp1_Set.Click
        Write_CounterValue(10, &H4008)
    End Sub

    Private Sub Btn_Counters_kWExp1_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kWExp1_Set.Click
        Write_CounterValue(10, &H4009)
    End Sub

    Private Sub Btn_Counters_kVArInd1_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kVArInd1_Set.Click
        Write_CounterValue(10, &H400A)
    End Sub

    Private Sub Btn_Counters_kVArCap1_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kVArCap1_Set.Click
        Write_CounterValue(10, &H400B)
    End Sub

    Private Sub Btn_Counters_kWImp2_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kWImp2_Set.Click
        Write_CounterValue(10, &H400D)
    End Sub

    Private Sub Btn_Counters_kWExp2_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kWExp2_Set.Click
        Write_CounterValue(10, &H400E)
    End Sub

    Private Sub Btn_Counters_kVArInd2_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kVArInd2_Set.Click
        Write_CounterValue(10, &H400F)
    End Sub

    Private Sub Btn_Counters_kVArCap2_Set_Click(sender As Object, e As EventArgs) Handles Btn_Counters_kVArCap2_Set.Click
        Write_CounterValue(10, &H4010)
    End Sub

    ''' <summary>
    ''' Nothing is sent unless the user answers Yes. The minimum reset writes indices 92 to 106 (15
    ''' values) to &amp;H4003.
    ''' </summary>
    Private Sub Btn_Reset_MinCounters_Click(sender As Object, e As EventArgs) Handles Btn_Reset_MinCounters.Click
        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", "Rainbow Plus", System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If ResetCounters(&H4003, 15, 92) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlocks once, then writes startIndx through startIndx + cCount - 1 to Addr, one register
    ''' write each. For startIndx 107 and cCount 15 that is 107 to 121, directly after the minimum
    ''' range with no overlap. The first failed write returns False, and writes already done are not
    ''' undone. A cCount of 0 skips the loop and returns True if the unlock succeeded.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Integer, ByVal cCount As Integer, ByVal startIndx As Integer) As Boolean
        Dim Res_Val As Integer

        Res_Val = UnLockDevCnfgRdPassWord()
        If Res_Val = 1 Then
            For Val As Integer = 0 To (cCount - 1)

                MBRegisterDataVar = Val + startIndx
                SetMBVars(Addr, 1, 1)

                If Not Glb_WriteSingleRegister() = 1 Then
                    Return False
                End If
            Next
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub Btn_Reset_MaxCounters_Click(sender As Object, e As EventArgs) Handles Btn_Reset_MaxCounters.Click
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", "Rainbow Plus", System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If ResetCounters(&H4003, 15, 107) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both event buttons pass work to AddJob instead of doing it in the handler. The job codes 6
    ''' and 3 are interpreted by AddJob.
    ''' </summary>
    Private Sub Btn_WriteEventsToFile_Click(sender As Object, e As EventArgs) Handles Btn_WriteEventsToFile.Click
        AddJob(6, 1, False)
    End Sub

    Private Sub Btn_ReadEventLogFromDevice_Click(sender As Object, e As EventArgs) Handles Btn_ReadEventLogFromDevice.Click
        AddJob(3, 1, False)
    End Sub

    ''' <summary>
    ''' Fetches 250 event records one at a time and rebuilds Records. The enabled states of six
    ''' buttons and BtMdTlStrpMnItm are captured first so that every exit can put them back.
    ''' </summary>
    Private Sub Read_EventsFromDevice()
        Dim RdFrmFileEnabled As Boolean
        Dim RdFrmDevEnabled As Boolean
        Dim WrToDeviEnabled As Boolean
        Dim WrToFileEnabled As Boolean
        Dim ReadDataLogFromDeviceEnabled As Boolean
        Dim WriteDataLogToFileEnabled As Boolean

        RdFrmFileEnabled = Btn_RdFrmFile.Enabled
        RdFrmDevEnabled = Btn_RdFrmDev.Enabled

        WrToDeviEnabled = Btn_WrToDev.Enabled
        WrToFileEnabled = Btn_WrToFile.Enabled
        ReadDataLogFromDeviceEnabled = Btn_ReadDataLogFromDevice.Enabled
        WriteDataLogToFileEnabled = Btn_WriteDataLogToFile.Enabled

        ' This saved state is kept in the field BtMdTlStrpMnItmSts, not in a local, so it is
        ' shared with any other code that uses that field.
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        Btn_ReadDataLogFromDevice.Enabled = False
        Btn_WriteDataLogToFile.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False

        Try
            Dim Res_Val As Integer = 0
            Dim TmpLog As EventLog
            Dim TmpAddr As UShort = &H5167
            Dim tmpRawLen As Integer

            ' The buffer is cleared so that stale values from an earlier read cannot pass for this
            ' one.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(TmpAddr, 1, 1)

            ' Reads the single register at &H5167. Its value is stored in EventIndexPointer, but
            ' the loop below does not use it.
            Res_Val = Glb_ReadHoldingRegister()
            SetPrgrssBrVal(True, 768, 250, 1, 0)
            If Res_Val = 1 Then

                ' The grid and Records are cleared only after the pointer read succeeds, so a
                ' failure here leaves the previous list in place.
                EventIndexPointer = MBRdRegBuf(0)
                Dgv_Events.DataSource = Nothing
                Dgv_Events.Rows.Clear()
                Records.Clear()

                ' 32 registers per record, matching indices 0 to 31 decoded by
                ' Resolve_EventLogRawData.
                tmpRawLen = 32

                ' Always 250 record slots, whatever EventIndexPointer holds.
                For I As Integer = 0 To 249

                    MBRegisterDataVar = I
                    SetMBVars(&H4005, 1, 1)

                    TlStrp_ReadState.Text = "Event Read Started"
                    Res_Val = Glb_WriteSingleRegister()
                    If Res_Val = 1 Then
                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                        SetMBVars(&H1000, tmpRawLen, 1)
                        Res_Val = Glb_ReadHoldingRegister()
                        If Res_Val = 1 Then
                            ' A new EventLog is created for each slot, so Records holds 250
                            ' distinct objects.
                            TmpLog = New EventLog(1)
                            ' Resolve_EventLogRawData catches its own exceptions, so a record that
                            ' fails to decode is still added, partly filled.
                            Resolve_EventLogRawData(TmpLog, MBRdRegBuf)
                            Records.Add(TmpLog)
                        Else
                            ' On a failed block read the saved states are restored here because
                            ' Exit Sub skips the restoration at the end. The grid stays empty
                            ' because LoadEvents is not called, although Records keeps the records
                            ' read so far.
                            Btn_ReadEventLogFromDevice.Enabled = True
                            SetPrgrssBrVal(False, 64, 32, 1, 0)
                            TlStrp_ReadState.Text = "Event Read Fail"
                            Btn_RdFrmFile.Enabled = RdFrmFileEnabled
                            Btn_RdFrmDev.Enabled = RdFrmDevEnabled
                            Btn_WrToDev.Enabled = WrToDeviEnabled
                            Btn_WrToFile.Enabled = WrToFileEnabled
                            Btn_ReadDataLogFromDevice.Enabled = ReadDataLogFromDeviceEnabled
                            Btn_WriteDataLogToFile.Enabled = WriteDataLogToFileEnabled
                            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

                            Exit Sub
                        End If
                    Else
                        Btn_ReadEventLogFromDevice.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Event Read Fail"
                        Btn_RdFrmFile.Enabled = RdFrmFileEnabled
                        Btn_RdFrmDev.Enabled = RdFrmDevEnabled
                        Btn_WrToDev.Enabled = WrToDeviEnabled
                        Btn_WrToFile.Enabled = WrToFileEnabled
                        Btn_ReadDataLogFromDevice.Enabled = ReadDataLogFromDeviceEnabled
                        Btn_WriteDataLogToFile.Enabled = WriteDataLogToFileEnabled
                        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

                        Exit Sub
                    End If

                Next
                ' Skips the UI updates if the form was disposed during the long loop.
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ' LoadEvents runs only after all 250 slots were read and decoded.
                    LoadEvents()
                    Btn_ReadEventLogFromDevice.Enabled = True
                    Btn_WriteEventsToFile.Enabled = True

                    TlStrp_ReadState.Text = "Event Read Finished"
                End If


            Else
                ' A failed pointer read re-enables only the read button here. The other buttons
                ' are restored after the Try block.
                Btn_ReadEventLogFromDevice.Enabled = True
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = "Event Read Fail"
            End If
        Catch ex As Exception
            ' The message shows MBRegisterDataVar, which during the loop holds the index of the
            ' record being fetched.
            If EXCEPTION_MSG_PERMISSION Then
                MsgBox("frmGlobalMain_410/Read_EventsFromDevice() : ---> " & vbCrLf &
                           "Register: " & CStr(MBRegisterDataVar) & vbCrLf &
                           ex.Message, MsgBoxStyle.Critical, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            Btn_ReadEventLogFromDevice.Enabled = True
        End Try
        ' Reached after success, after a failed pointer read and after an exception. The early
        ' Exit Sub paths restore the same states themselves.
        Btn_RdFrmFile.Enabled = RdFrmFileEnabled
        Btn_RdFrmDev.Enabled = RdFrmDevEnabled

        Btn_WrToDev.Enabled = WrToDeviEnabled
        Btn_WrToFile.Enabled = WrToFileEnabled
        Btn_ReadDataLogFromDevice.Enabled = ReadDataLogFromDeviceEnabled
        Btn_WriteDataLogToFile.Enabled = WriteDataLogToFileEnabled
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts

    End Sub
    ''' <summary>
    ''' Decodes one 32-register block. Registers 0-1 hold the record time, register 2 holds the
    ''' event and argument bytes, register 3 the input byte, and registers 4-5 three output bytes.
    ''' Registers 6-19 are copied raw, registers 25-26 hold the alarm bits, and registers 27-31 hold
    ''' nine THD bytes.
    ''' </summary>
    Private Sub Resolve_EventLogRawData(ByRef eventLog As EventLog, ByRef RawData() As UShort)
        Try
            Dim tmpChkSumNoCrc As Integer
            Dim tmpIndx As Integer
            Dim tmpSubIndx As Integer
            ' The record time and, below, AlarmBits each combine two registers through
            ' Convert_MBUshortToUint32.
            eventLog.RecordTime = Convert_MBUshortToUint32(RawData, 0)

            eventLog.Evnt = Convert_MBUshortToUint8(RawData, 2, 0)
            eventLog.Arg = Convert_MBUshortToUint8(RawData, 2, 1)

            eventLog.InputStates(0) = Convert_MBUshortToUint8(RawData, 3, 0)

            eventLog.OutStates(0) = Convert_MBUshortToUint8(RawData, 4, 0)
            eventLog.OutStates(1) = Convert_MBUshortToUint8(RawData, 4, 1)
            eventLog.OutStates(2) = Convert_MBUshortToUint8(RawData, 5, 0)

            ' Registers 20 to 24 are not decoded.
            eventLog.R_V1 = RawData(6)                  'Ushort   
            eventLog.R_V2 = RawData(7)                  'Ushort 
            eventLog.R_V3 = RawData(8)                  'Ushort
            eventLog.R_U12 = RawData(9)                 'Ushort
            eventLog.R_U23 = RawData(10)                 'Ushort
            eventLog.R_U31 = RawData(11)                 'Ushort
            eventLog.R_I1 = RawData(12)                  'Ushort
            eventLog.R_I2 = RawData(13)                  'Ushort
            eventLog.R_I3 = RawData(14)                  'Ushort
            eventLog.R_Freq = RawData(15)                 'Short
            eventLog.R_TotP = RawData(16)                  'Short
            eventLog.R_TotQ = RawData(17)                  'Short
            eventLog.R_TotS = RawData(18)                  'Short
            eventLog.R_Cos = RawData(19)                  'Short

            eventLog.AlarmBits = Convert_MBUshortToUint32(RawData, 25)

            ' Two THD bytes are packed per register. Register 31 supplies only sub-byte 0, and its
            ' sub-byte 1 is read only by the checksum loop.
            eventLog.R_THD(0) = Convert_MBUshortToUint8(RawData, 27, 0)
            eventLog.R_THD(1) = Convert_MBUshortToUint8(RawData, 27, 1)
            eventLog.R_THD(2) = Convert_MBUshortToUint8(RawData, 28, 0)
            eventLog.R_THD(3) = Convert_MBUshortToUint8(RawData, 28, 1)
            eventLog.R_THD(4) = Convert_MBUshortToUint8(RawData, 29, 0)
            eventLog.R_THD(5) = Convert_MBUshortToUint8(RawData, 29, 1)
            eventLog.R_THD(6) = Convert_MBUshortToUint8(RawData, 30, 0)
            eventLog.R_THD(7) = Convert_MBUshortToUint8(RawData, 30, 1)
            eventLog.R_THD(8) = Convert_MBUshortToUint8(RawData, 31, 0)

            ' The checksum adds all 64 bytes of the block, including registers 20 to 24 and the
            ' unused byte, and keeps only the low 8 bits.
            tmpChkSumNoCrc = 0

            For tmpIndx = 0 To 31
                For tmpSubIndx = 0 To 1
                    tmpChkSumNoCrc += Convert_MBUshortToUint8(RawData, tmpIndx, tmpSubIndx)
                Next
            Next

            ' The test is on the full sum, not the masked one. Only an all-zero block gives &H76.
            ' A sum of 256 takes the else branch and stores 256 And &HFF = 0, and &H1234 stores
            ' &H34.
            If tmpChkSumNoCrc = 0 Then
                eventLog.R_CRC = &H76
            Else
                eventLog.R_CRC = tmpChkSumNoCrc And &HFF
            End If

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/Resolve_EventLogRawData() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds the grid's "Events" table: an integer Event No and 14 string columns, with each group
    ''' of phase values kept in one text column. Adding it a second time to EventsDataSet would
    ''' raise DuplicateNameException, so it must run only once per data set.
    ''' </summary>
    Private Sub Init_EventsTable()
        Dim tbEvents As New DataTable("Events")
        tbEvents.Columns.Add("Event No", GetType(Integer))
        tbEvents.Columns.Add("Date", GetType(String))
        tbEvents.Columns.Add("Type", GetType(String))
        tbEvents.Columns.Add("Alarms", GetType(String))

        tbEvents.Columns.Add("Phase - N", GetType(String))
        tbEvents.Columns.Add("Phase-Phase", GetType(String))
        tbEvents.Columns.Add("Currents", GetType(String))
        tbEvents.Columns.Add("Freq", GetType(String))

        tbEvents.Columns.Add("Total P", GetType(String))
        tbEvents.Columns.Add("Total Q", GetType(String))
        tbEvents.Columns.Add("Total S", GetType(String))
        tbEvents.Columns.Add("Cos", GetType(String))

        tbEvents.Columns.Add("THD-V", GetType(String))
        tbEvents.Columns.Add("THD-U", GetType(String))
        tbEvents.Columns.Add("THD-I", GetType(String))

        EventsDataSet.Tables.Add(tbEvents)
    End Sub

End Class
End Namespace
