' Handlers for the main form's harmonic and THD chart settings, for writing and resetting device
' counters, and for reading the device event log into a grid. Chart handlers set series colours or
' legend visibility and store per-channel flags in HarmonicScopeChannles and HarmonicTHDChannels.
' Device operations share the Modbus globals MBWrRegBuf, MBRdRegBuf and MBRegisterDataVar: each
' call first stages data, then calls SetMBVars, then one Glb_ read or write, and checks for a
' return of 1. Every write path first calls UnLockDevCnfgRdPassWord. The event read fills Records
' with 250 decoded slots, and LoadEvents then reorders them into the bound DataTable.
Imports System.IO.Ports
Imports System.IO

Namespace D9001D
Partial Public Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

#Region "HarmonicScope"
    ''' <summary>
    ''' The one Color_Dialog is shared by every colour button. Cancelling leaves both the series and
    ''' the button unchanged. The button's back colour is set to the chosen colour, so it acts as a
    ''' swatch for the series.
    ''' </summary>
    Private Sub Btn_SelectColor6_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor6.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart1.Series("I1").Color = Color_Dialog.Color
            Btn_SelectColor6.BackColor = Color_Dialog.Color
        End If
    End Sub
    Private Sub Btn_SelectColor7_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor7.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart1.Series("I2").Color = Color_Dialog.Color
            Btn_SelectColor7.BackColor = Color_Dialog.Color
        End If
    End Sub
    Private Sub Btn_SelectColor8_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectColor8.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart1.Series("I3").Color = Color_Dialog.Color
            Btn_SelectColor8.BackColor = Color_Dialog.Color
        End If
    End Sub

#Region "THD"

    ''' <summary>
    ''' THDScaleValue steps between 1 and 7, and each step adds 100 to the Y-axis maximum. For
    ''' example, going from 3 to 4 gives a maximum of 400. A click at 7 keeps 7 and reapplies 700.
    ''' </summary>
    Private Sub Btn_THD_Scl_Up_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Scl_Up.Click
        If THDScaleValue < 7 Then
            THDScaleValue = THDScaleValue + 1
        End If
        ' The axis is reapplied even when the limit blocked the step. The minimum is always 0,
        ' because the scale is multiplied by zero.
        Chart_THD.ChartAreas(0).AxisY.Maximum = (THDScaleValue * 100)
        Chart_THD.ChartAreas(0).AxisY.Minimum = THDScaleValue * 0
    End Sub
    ''' <summary>
    ''' At the lower limit of 1 the value stays 1, and the axis is reset to 0–100.
    ''' </summary>
    Private Sub Btn_THD_Scl_Down_Click(sender As System.Object, e As System.EventArgs) Handles Btn_THD_Scl_Down.Click
        If THDScaleValue > 1 Then
            THDScaleValue = THDScaleValue - 1
        End If
        Chart_THD.ChartAreas(0).AxisY.Maximum = THDScaleValue * 100
        Chart_THD.ChartAreas(0).AxisY.Minimum = THDScaleValue * 0
    End Sub

    ''' <summary>
    ''' Chart_THD uses the same series names as Chart1: V1–V3, U12, U23, U31 and I1–I3. Each THD
    ''' colour button targets one of them by name.
    ''' </summary>
    Private Sub Btn_SelectTHDColor_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart_THD.Series("V1").Color = Color_Dialog.Color
            Btn_SelectTHDColor.BackColor = Color_Dialog.Color
        End If
    End Sub
    Private Sub Btn_SelectTHDColor1_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor1.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart_THD.Series("V2").Color = Color_Dialog.Color
            Btn_SelectTHDColor1.BackColor = Color_Dialog.Color
        End If
    End Sub
    Private Sub Btn_SelectTHDColor2_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor2.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart_THD.Series("V3").Color = Color_Dialog.Color
            Btn_SelectTHDColor2.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor3_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor3.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart_THD.Series("U12").Color = Color_Dialog.Color
            Btn_SelectTHDColor3.BackColor = Color_Dialog.Color
        End If
    End Sub
    Private Sub Btn_SelectTHDColor4_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor4.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart_THD.Series("U23").Color = Color_Dialog.Color
            Btn_SelectTHDColor4.BackColor = Color_Dialog.Color
        End If
    End Sub
    Private Sub Btn_SelectTHDColor5_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor5.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart_THD.Series("U31").Color = Color_Dialog.Color
            Btn_SelectTHDColor5.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor6_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor6.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart_THD.Series("I1").Color = Color_Dialog.Color
            Btn_SelectTHDColor6.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor7_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor7.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart_THD.Series("I2").Color = Color_Dialog.Color
            Btn_SelectTHDColor7.BackColor = Color_Dialog.Color
        End If
    End Sub

    Private Sub Btn_SelectTHDColor8_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SelectTHDColor8.Click
        If (Color_Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Chart_THD.Series("I3").Color = Color_Dialog.Color
            Btn_SelectTHDColor8.BackColor = Color_Dialog.Color
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Flag indices follow a fixed order: 0–2 are V1–V3, 3–5 are U12, U23 and U31, and 6–8 are
    ''' I1–I3. This handler changes only the stored flag and the legend entry, not the series' own
    ''' visibility.
    ''' </summary>
    Private Sub Chk_Harmonics_L1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_L1.CheckedChanged
        HarmonicScopeChannles(0) = Chk_Harmonics_L1.Checked
        Chart1.Series("V1").IsVisibleInLegend = Chk_Harmonics_L1.Checked
    End Sub
    Private Sub Chk_Harmonics_L2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_L2.CheckedChanged
        HarmonicScopeChannles(1) = Chk_Harmonics_L2.Checked
        Chart1.Series("V2").IsVisibleInLegend = Chk_Harmonics_L2.Checked
    End Sub
    ''' <summary>
    ''' The Handles clause binds this method to Chk_Harmonics_L3, so the spelling of the method name
    ''' has no effect on the wiring.
    ''' </summary>
    Private Sub Chk_Harmnonics_L3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_L3.CheckedChanged
        HarmonicScopeChannles(2) = Chk_Harmonics_L3.Checked
        Chart1.Series("V3").IsVisibleInLegend = Chk_Harmonics_L3.Checked
    End Sub
    Private Sub Chk_Harmonics_U12_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_U12.CheckedChanged
        HarmonicScopeChannles(3) = Chk_Harmonics_U12.Checked
        Chart1.Series("U12").IsVisibleInLegend = Chk_Harmonics_U12.Checked
    End Sub
    Private Sub Chk_Harmonics_U23_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_U23.CheckedChanged
        HarmonicScopeChannles(4) = Chk_Harmonics_U23.Checked
        Chart1.Series("U23").IsVisibleInLegend = Chk_Harmonics_U23.Checked
    End Sub
    Private Sub Chk_Harmonics_U31_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_U31.CheckedChanged
        HarmonicScopeChannles(5) = Chk_Harmonics_U31.Checked
        Chart1.Series("U31").IsVisibleInLegend = Chk_Harmonics_U31.Checked
    End Sub
    Private Sub Chk_Harmonics_I1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I1.CheckedChanged
        HarmonicScopeChannles(6) = Chk_Harmonics_I1.Checked
        Chart1.Series("I1").IsVisibleInLegend = Chk_Harmonics_I1.Checked
    End Sub
    Private Sub Chk_Harmonics_I2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I2.CheckedChanged
        HarmonicScopeChannles(7) = Chk_Harmonics_I2.Checked
        Chart1.Series("I2").IsVisibleInLegend = Chk_Harmonics_I2.Checked
    End Sub
    Private Sub Chk_Harmonics_I3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_Harmonics_I3.CheckedChanged
        HarmonicScopeChannles(8) = Chk_Harmonics_I3.Checked
        Chart1.Series("I3").IsVisibleInLegend = Chk_Harmonics_I3.Checked
    End Sub

#Region "THD"
    ''' <summary>
    ''' HarmonicTHDChannels uses the same index order as HarmonicScopeChannles, but it pairs with
    ''' the Chart_THD series.
    ''' </summary>
    Private Sub Chk_THD_V1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_V1.CheckedChanged
        HarmonicTHDChannels(0) = Chk_THD_V1.Checked
        Chart_THD.Series("V1").IsVisibleInLegend = Chk_THD_V1.Checked
    End Sub
    Private Sub Chk_THD_V2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_V2.CheckedChanged
        HarmonicTHDChannels(1) = Chk_THD_V2.Checked
        Chart_THD.Series("V2").IsVisibleInLegend = Chk_THD_V2.Checked
    End Sub
    Private Sub Chk_THD_V3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_V3.CheckedChanged
        HarmonicTHDChannels(2) = Chk_THD_V3.Checked
        Chart_THD.Series("V3").IsVisibleInLegend = Chk_THD_V3.Checked
    End Sub
    Private Sub Chk_THD_U12_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_U12.CheckedChanged
        HarmonicTHDChannels(3) = Chk_THD_U12.Checked
        Chart_THD.Series("U12").IsVisibleInLegend = Chk_THD_U12.Checked
    End Sub
    Private Sub Chk_THD_U23_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_U23.CheckedChanged
        HarmonicTHDChannels(4) = Chk_THD_U23.Checked
        Chart_THD.Series("U23").IsVisibleInLegend = Chk_THD_U23.Checked
    End Sub
    Private Sub Chk_THD_U31_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_U31.CheckedChanged
        HarmonicTHDChannels(5) = Chk_THD_U31.Checked
        Chart_THD.Series("U31").IsVisibleInLegend = Chk_THD_U31.Checked
    End Sub
    Private Sub Chk_THD_I1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_I1.CheckedChanged
        HarmonicTHDChannels(6) = Chk_THD_I1.Checked
        Chart_THD.Series("I1").IsVisibleInLegend = Chk_THD_I1.Checked
    End Sub
    Private Sub Chk_THD_I2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_I2.CheckedChanged
        HarmonicTHDChannels(7) = Chk_THD_I2.Checked
        Chart_THD.Series("I2").IsVisibleInLegend = Chk_THD_I2.Checked
    End Sub
    Private Sub Chk_THD_I3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_THD_I3.CheckedChanged
        HarmonicTHDChannels(8) = Chk_THD_I3.Checked
        Chart_THD.Series("I3").IsVisibleInLegend = Chk_THD_I3.Checked
    End Sub

#End Region


#End Region 'HarmonicScope
#Region "Reset Counters"

    ''' <summary>
    ''' Prompts for a counter value, validates it, scales it by tmpMultiply and sends it to register
    ''' tmpAddr through Write_CounterValueUint32. Every outcome ends in a message box. A cancelled
    ''' InputBox returns an empty string, which IsNumeric rejects, so cancelling reports "Non
    ''' Numeric Value Typed".
    ''' </summary>
    Private Sub Write_CounterValue(tmpMultiply As Integer, tmpAddr As UInt16)
        Try
            Dim CVal As UInteger = 0
            Dim RxVal As String = InputBox("Set Counter Value :", "Rainbow Plus")
            ' IsNumeric rejects plain text first. The stricter IsUint32 check runs only on text
            ' that already looks numeric.
            If IsNumeric(RxVal) Then
                If IsUint32(RxVal) Then
                    UInt32.TryParse(RxVal, CVal)
                    ' The typed value is multiplied before sending: with tmpMultiply 10, typing
                    ' 1234 sends 12340. The product must fit in UInt32, which means at most
                    ' 429,496,729 for a multiplier of 10. A larger product throws in the
                    ' conversion and ends in the Catch, which reports the failure.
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
    ''' Sends a 32-bit counter value in two steps. First the value is written as two registers
    ''' starting at &amp;H1000. Then the fixed word &amp;HAAAA is written to the counter's own
    ''' address. The second write happens only if the unlock and the first write both returned 1.
    ''' Any other return value, or any exception, gives False.
    ''' </summary>
    Private Function Write_CounterValueUint32(CVal As UInt32, Addr As UInt16) As Boolean
        Try
            Dim R As Integer
            R = UnLockDevCnfgRdPassWord()
            If R = 1 Then
                ' The value is split into 16-bit words, with the high word in index 1 and the low
                ' word in index 0. For example, 70000 (&H11170) becomes buf(1)=1 and
                ' buf(0)=&H1170, and 12340 becomes buf(1)=0 and buf(0)=12340. Shifts bind tighter
                ' than And, so the mask applies to the shifted value.
                MBWrRegBuf(1) = CVal >> 16 And &HFFFFUI
                MBWrRegBuf(0) = CVal And &HFFFFUI
                ' The second argument is 2, matching the two words staged above. The same base
                ' address &H1000 is read back as the 32-register event record further down.
                SetMBVars(&H1000, 2, 1)
                R = Glb_WriteMultiRegister()
                If R = 1 Then
                    ' The target register receives the constant &HAAAA, not the value. The value
                    ' itself travels through the staged registers at &H1000.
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
    ''' Each Set button passes multiplier 10 and an address of 16386 plus an offset. The first group
    ''' uses offsets 6–9, so kWImp1 goes to 16392. The second group uses offsets 11–14, and offset
    ''' 10 is not used by any button here.
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kWImp1_Set.Click
        Write_CounterValue(10, 16386 + 6)
    End Sub
    Private Sub Btn_Counters_kWExp1_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kWExp1_Set.Click
        Write_CounterValue(10, 16386 + 7)

    End Sub
    Private Sub Btn_Counters_kVArInd1_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kVArInd1_Set.Click
        Write_CounterValue(10, 16386 + 8)
    End Sub
    Private Sub Btn_Counters_kVArCap1_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kVArCap1_Set.Click
        Write_CounterValue(10, 16386 + 9)

    End Sub
    Private Sub Btn_Counters_kWImp2_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kWImp2_Set.Click
        Write_CounterValue(10, 16386 + 11)
    End Sub
    Private Sub Btn_Counters_kWExp2_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kWExp2_Set.Click
        Write_CounterValue(10, 16386 + 12)

    End Sub
    Private Sub Btn_Counters_kVArInd2_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kVArInd2_Set.Click
        Write_CounterValue(10, 16386 + 13)
    End Sub
    Private Sub Btn_Counters_kVArCap2_Set_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Counters_kVArCap2_Set.Click
        Write_CounterValue(10, 16386 + 14)

    End Sub

#Region "Reset Min/MaxCounters"
    ''' <summary>
    ''' Confirmation is required first. Answering No sends nothing to the device.
    ''' </summary>
    Private Sub Btn_Reset_MinCounters_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Reset_MinCounters.Click
        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If ResetCounters(16387, 15, 92) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' After one unlock, writes the values startIndx through startIndx+cCount-1, one at a time, to
    ''' the single register Addr. It stops and returns False at the first write that does not return
    ''' 1, and writes already sent are not undone. With cCount 0 the loop is skipped and the result
    ''' depends only on the unlock.
    ''' </summary>
    Private Function ResetCounters(Addr As Integer, cCount As Integer, startIndx As Integer) As Boolean
        Dim R As Integer
        Dim i As Integer
        R = UnLockDevCnfgRdPassWord()
        If R = 1 Then
            For i = 0 To cCount - 1
                ' With the callers' arguments the largest value is 106 for minimums and 121 for
                ' maximums, well within UShort.
                MBRegisterDataVar = CUShort(i + startIndx)
                SetMBVars(Addr, 1, 1)
                If Not Glb_WriteSingleRegister() = 1 Then Return False
            Next
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub Btn_Reset_MaxCounters_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Reset_MaxCounters.Click
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Starting at 107 continues right after the minimum range: 92 + 15 = 107. Together the
            ' two resets cover values 92–121 written to 16387.
            If ResetCounters(16387, 15, 107) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub
#End Region

#Region "ResetMinMaxDemands "
    Private Sub Btn_ResetMinMax_Click(sender As System.Object, e As System.EventArgs) Handles Btn_ResetMinMax.Click
        If MessageBox.Show("This Action will reset Min , Max  values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Min/max reset targets register 16404 and the demand reset targets 16403. Both use
            ' ResetMinMaxDemands, which writes the same fixed word.
            If ResetMinMaxDemands(16388 + 16) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If
        End If
    End Sub
    Private Sub Btn_ResetDemands_Click(sender As System.Object, e As System.EventArgs) Handles Btn_ResetDemandsValues.Click

        If MessageBox.Show("This Action will reset  Demands values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If ResetMinMaxDemands(16388 + 15) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The function has no As clause, so it returns Object holding a Boolean. The callers' If
    ''' statements convert it back. After the unlock, one write of &amp;H2694 to Addr decides the
    ''' result.
    ''' </summary>
    Private Function ResetMinMaxDemands(Addr As Integer)
        Dim R As Integer
        R = UnLockDevCnfgRdPassWord()
        If R = 1 Then
            MBRegisterDataVar = &H2694
            SetMBVars(Addr, 1, 1)
            If Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

#End Region

#End Region 'Reset Counters
#Region "Events Sidebar"

#Region "Events Dgv Buttons"
#Region "Write Events To File"
    ''' <summary>
    ''' The SCADA timer is stopped for the duration and then restored to its earlier state, so a
    ''' timer that was already off stays off.
    ''' </summary>
    Private Sub Btn_WriteEventsToFile_Click(sender As System.Object, e As System.EventArgs) Handles Btn_WriteEventsToFile.Click
        Dim tStatus As Boolean
        tStatus = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        Write_EventToFile()
        Tmr_Scada.Enabled = tStatus
    End Sub
#End Region
#Region "Read Events from Device"
    ''' <summary>
    ''' The timer is handled the same way as for the file write: stopped during the read and
    ''' restored to its previous state afterwards.
    ''' </summary>
    Private Sub Btn_ReadEventLogFromDevice_Click(sender As System.Object, e As System.EventArgs) Handles Btn_ReadEventLogFromDevice.Click
        Dim tStatus As Boolean
        tStatus = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        Read_EventsFromDevice()
        Tmr_Scada.Enabled = tStatus
    End Sub
    ''' <summary>
    ''' Reads the device event log. It reads a pointer register, then for each of 250 slots it
    ''' writes the slot index to &amp;H4005 and reads 32 registers from &amp;H1000. Every slot is
    ''' decoded into Records. Only if all 250 succeed does LoadEvents rebuild the grid. The other
    ''' form buttons' enabled states are saved first and restored on every exit path.
    ''' </summary>
    Private Sub Read_EventsFromDevice()
        Dim R, p As Integer
        Dim tStatus, tStatus1, tStatus2, tStatus3 As Boolean
        tStatus = Btn_RdFrmFile.Enabled
        tStatus1 = Btn_RdFrmDev.Enabled
        tStatus2 = Btn_WrToDev.Enabled
        tStatus3 = Btn_WrToFile.Enabled
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFile.Enabled = False
        Try
            Dim RegAddr As UInt16 = &H5BA2

            ' The read buffer is zeroed before each read, so it holds only data from the read that
            ' follows.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(RegAddr, 1, 1)
            R = Glb_ReadHoldingRegister()
            ' The 250 passed here matches the number of slots read in the loop below.
            SetPrgrssBrVal(True, 768, 250, 1, 0)
            If R = 1 Then
                ' The newest record sits one slot before the pointer value. For example, a
                ' register value of 5 makes slot 4 the newest, and LoadEvents starts from it.
                EventIndexPointer = MBRdRegBuf(0) - 1
                ' The grid, its source and Records are all cleared before any slot is read. A
                ' later failure therefore leaves the grid empty, not showing the old events.
                Dgv_Events.DataSource = Nothing
                Dgv_Events.Rows.Clear()
                Records.Clear()
                ' Records must end up with exactly 250 entries in slot order, because LoadEvents
                ' indexes it by slot from 0 to 249.
                For p = 0 To 249
                    MBRegisterDataVar = p
                    ' The slot number in MBRegisterDataVar is written to &H4005 before the read.
                    ' The record read from &H1000 is the one for that slot.
                    SetMBVars(&H4005, 1, 1)
                    TlStrp_ReadState.Text = "Event Read Started"
                    R = Glb_WriteSingleRegister()
                    If R = 1 Then
                        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

                        SetMBVars(&H1000, 32, 1)
                        R = Glb_ReadHoldingRegister()
                        If R = 1 Then
                            Dim localEvent As New EventLog(1)
                            Resolve_EventLogRawData(localEvent, MBRdRegBuf)
                            Records.Add(localEvent)
                        Else
                            ' Failure path for the record read: saved states are restored and the
                            ' method exits before LoadEvents runs. Btn_WriteEventsToFile is not
                            ' re-enabled here, unlike on the success path.
                            Btn_ReadEventLogFromDevice.Enabled = True
                            SetPrgrssBrVal(False, 64, 32, 1, 0)
                            TlStrp_ReadState.Text = "Event Read Fail"
                            Btn_RdFrmFile.Enabled = tStatus
                            Btn_RdFrmDev.Enabled = tStatus1
                            Btn_WrToDev.Enabled = tStatus2
                            Btn_WrToFile.Enabled = tStatus3
                            BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                            Exit Sub
                        End If
                    Else
                        ' The same recovery is used when the slot-select write fails.
                        Btn_ReadEventLogFromDevice.Enabled = True
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        TlStrp_ReadState.Text = "Event Read Fail"
                        Btn_RdFrmFile.Enabled = tStatus
                        Btn_RdFrmDev.Enabled = tStatus1
                        Btn_WrToDev.Enabled = tStatus2
                        Btn_WrToFile.Enabled = tStatus3
                        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
                        Exit Sub
                    End If
                Next
                ' The controls are touched only if the form still exists after the long read loop.
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    LoadEvents()
                    Btn_ReadEventLogFromDevice.Enabled = True
                    Btn_WriteEventsToFile.Enabled = True
                    TlStrp_ReadState.Text = "Event Read Finished"
                End If


            Else
                ' The pointer read failed, so nothing was cleared and the grid still shows
                ' whatever it had before.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = "Event Read Fail"
                Btn_ReadEventLogFromDevice.Enabled = True
                Btn_WriteEventsToFile.Enabled = True
            End If

        Catch ex As Exception
            ' The exception text goes to the user. Execution then continues to the restore lines
            ' below, as it does after every path that does not call Exit Sub.
            MsgBox("Read_EventsFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = "Event Read Fail"
            Btn_ReadEventLogFromDevice.Enabled = True
        End Try
        ' The saved enabled states are restored here, so this method cannot leave these buttons in
        ' the all-disabled state.
        Btn_RdFrmFile.Enabled = tStatus
        Btn_RdFrmDev.Enabled = tStatus1
        Btn_WrToDev.Enabled = tStatus2
        Btn_WrToFile.Enabled = tStatus3
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Decodes one 32-register record. Registers 0–1 hold the time, register 2 holds the event byte
    ''' and its argument, and registers 3–5 hold three input bytes and three output bytes. Registers
    ''' 6–7 hold the alarm bits and registers 8–21 hold fourteen raw 16-bit measurements. Nine THD
    ''' bytes follow, then state and status bytes, then eight reserved bytes ending at register 31
    ''' byte 0. Byte indexes 0 and 1 pick the two bytes of a register.
    ''' </summary>
    Private Sub Resolve_EventLogRawData(ByRef evLog As EventLog, ByRef RawData() As UInt16)
        evLog.RecordTime = Convert_MBUshortToUint32(RawData, 0)
        evLog.Evnt = Convert_MBUshortToUint8(RawData, 2, 0)
        evLog.Arg = Convert_MBUshortToUint8(RawData, 2, 1)
        evLog.InputStates(0) = Convert_MBUshortToUint8(RawData, 3, 0)
        evLog.InputStates(1) = Convert_MBUshortToUint8(RawData, 3, 1)
        evLog.InputStates(2) = Convert_MBUshortToUint8(RawData, 4, 0)
        evLog.OutStates(0) = Convert_MBUshortToUint8(RawData, 4, 1)
        evLog.OutStates(1) = Convert_MBUshortToUint8(RawData, 5, 0)
        evLog.OutStates(2) = Convert_MBUshortToUint8(RawData, 5, 1)
        evLog.AlarmBits = Convert_MBUshortToUint32(RawData, 6)
        evLog.R_V1 = RawData(8)
        evLog.R_V2 = RawData(9)
        evLog.R_V3 = RawData(10)
        evLog.R_U12 = RawData(11)
        evLog.R_U23 = RawData(12)
        evLog.R_U31 = RawData(13)
        evLog.R_I1 = RawData(14)
        evLog.R_I2 = RawData(15)
        evLog.R_I3 = RawData(16)
        evLog.R_Freq = RawData(17)
        evLog.R_TotP = RawData(18)
        evLog.R_TotQ = RawData(19)
        evLog.R_TotS = RawData(20)
        evLog.R_Cos = RawData(21)
        evLog.R_THD(0) = Convert_MBUshortToUint8(RawData, 22, 0)
        evLog.R_THD(1) = Convert_MBUshortToUint8(RawData, 22, 1)
        evLog.R_THD(2) = Convert_MBUshortToUint8(RawData, 23, 0)
        evLog.R_THD(3) = Convert_MBUshortToUint8(RawData, 23, 1)
        evLog.R_THD(4) = Convert_MBUshortToUint8(RawData, 24, 0)
        evLog.R_THD(5) = Convert_MBUshortToUint8(RawData, 24, 1)
        evLog.R_THD(6) = Convert_MBUshortToUint8(RawData, 25, 0)
        evLog.R_THD(7) = Convert_MBUshortToUint8(RawData, 25, 1)
        evLog.R_THD(8) = Convert_MBUshortToUint8(RawData, 26, 0)
        evLog.R_State = Convert_MBUshortToUint8(RawData, 26, 1)
        evLog.R_Status = Convert_MBUshortToUint8(RawData, 27, 0)
        evLog.R_Reserved(0) = Convert_MBUshortToUint8(RawData, 27, 1)
        evLog.R_Reserved(1) = Convert_MBUshortToUint8(RawData, 28, 0)
        evLog.R_Reserved(2) = Convert_MBUshortToUint8(RawData, 28, 1)
        evLog.R_Reserved(3) = Convert_MBUshortToUint8(RawData, 29, 0)
        evLog.R_Reserved(4) = Convert_MBUshortToUint8(RawData, 29, 1)
        evLog.R_Reserved(5) = Convert_MBUshortToUint8(RawData, 30, 0)
        evLog.R_Reserved(6) = Convert_MBUshortToUint8(RawData, 30, 1)
        evLog.R_Reserved(7) = Convert_MBUshortToUint8(RawData, 31, 0)
        ' The checksum adds all 64 bytes of the 32 registers, including register 31 byte 1, which
        ' no field above takes. For example, a byte sum of 300 stores 300 And 255 = 44.
        Dim ChkSum As Integer = 0
        Dim RegIndx As Integer = 0
        Dim ByteIndx As Integer
        For RegIndx = 0 To 31
            For ByteIndx = 0 To 1
                ChkSum += Convert_MBUshortToUint8(RawData, RegIndx, ByteIndx)
            Next
        Next
        ' The sum can be 0 only when every byte in the record is zero. That case stores 118
        ' instead of 0.
        If ChkSum = 0 Then
            evLog.R_CRC = 118
        Else
            evLog.R_CRC = CByte(ChkSum And 255)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Builds the fifteen-column Events table and adds it to EventsDataSet. LoadEvents reaches it
    ''' as Tables(0), so it must exist before any load, and it is that table only if it was the
    ''' first one added.
    ''' </summary>
    Private Sub Init_EventsTable()
        Dim EventsTable = New DataTable("Events")
        EventsTable.Columns.Add("Event No", GetType(Integer))
        EventsTable.Columns.Add("Date", GetType(String))
        EventsTable.Columns.Add("Type", GetType(String))
        EventsTable.Columns.Add("Alarms", GetType(String))
        EventsTable.Columns.Add("Phase - N", GetType(String))
        EventsTable.Columns.Add("Phase-Phase", GetType(String))
        EventsTable.Columns.Add("Currents", GetType(String))
        EventsTable.Columns.Add("Freq", GetType(String))
        EventsTable.Columns.Add("Total P", GetType(String))
        EventsTable.Columns.Add("Total Q", GetType(String))
        EventsTable.Columns.Add("Total S", GetType(String))
        EventsTable.Columns.Add("Cos", GetType(String))
        EventsTable.Columns.Add("THD-V", GetType(String))
        EventsTable.Columns.Add("THD-U", GetType(String))
        EventsTable.Columns.Add("THD-I", GetType(String))
        EventsDataSet.Tables.Add(EventsTable)
    End Sub
    ''' <summary>
    ''' Turns the 250 slots into a newest-first list. With EventIndexPointer 4, Part 1 adds slots 4,
    ''' 3, 2, 1, 0 and Part 2 adds slots 249 down to 5, giving all 250 exactly once. Part 3 appends
    ''' one table row per record, numbered from 0. The grid is detached while the table is rebuilt
    ''' and reattached once at the end.
    ''' </summary>
    Private Sub LoadEvents()
        Dim EvCntr As Integer
        Dim cntr As Integer
        Dim evRec As EventLog
        Dim evRecTmp As EventLog
        Dim EvTbl As DataTable

        Dgv_Events.DataSource = Nothing
        RecordsSorted.Clear()
        EventsDataSet.Tables(0).Clear()

        'Events Part 1
        For cntr = EventIndexPointer To 0 Step -1
            evRecTmp = Records.Item(cntr)
            RecordsSorted.Add(evRecTmp)

        Next

        'Events Part 2
        For cntr = 249 To EventIndexPointer + 1 Step -1
            evRecTmp = Records.Item(cntr)
            RecordsSorted.Add(evRecTmp)
        Next

        'Events Part 3
        EvCntr = 0
        For Each evRec In RecordsSorted
            EvTbl = EventsDataSet.Tables(0)
            ' EvCntr gives each row its position in the sorted list, so 0 is the newest event, not
            ' the device slot number.
            Resolve_EventLogData(EvTbl, evRec, EvCntr)
            EvCntr += 1
        Next

        ' Rebinding after all rows are added makes the grid show the complete reordered table in
        ' one step.
        Dgv_Events.DataSource = EventsDataSet.Tables(0)

    End Sub
#End Region

#End Region
End Class
End Namespace
