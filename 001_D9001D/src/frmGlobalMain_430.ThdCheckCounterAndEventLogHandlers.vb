' Event handlers for one form cover three areas: harmonic and THD channel checkboxes, device
' counter writes and resets, and the event-log grid. Harmonic scope checkboxes copy their state
' into HarmonicScopeChannles and the chart legend, and when checked they also send the channel
' number to register &H4015. Counter writes prompt for a value, unlock the device, stage the value
' at &H1000 and then write &HAAAA to the counter's own register; resets write a run of codes to
' &H4003. Event records are unpacked from 32 raw words by Resolve_EventLogRawData. LoadEvents
' orders the 250-slot Records buffer by EventIndexPointer and builds one row per entry in the
' table set up by Init_EventsTable, using Resolve_EventLogData and Resolve_EventDate.
Imports System.IO.Ports
Imports System.Data.SqlClient

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The array index and the value sent to the device are the same number, 31 for I26, so
    ''' harmonic n sits at n + 5; I27 to I30 below follow with 32 to 35. Unchecking only updates the
    ''' array and the legend and sends nothing. IsVisibleInLegend hides only the legend entry, not
    ''' the plotted series.
    ''' </summary>
    Private Sub Chk_Harmonics_I26_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I26.CheckedChanged
        HarmonicScopeChannles(31) = Chk_Harmonics_I26.Checked
        Chart1.Series("I26").IsVisibleInLegend = Chk_Harmonics_I26.Checked
        If HarmonicScopeChannles(31) Then
            ' Every single-register write in this class follows the same order: data word into
            ' MBRegisterDataVar, then SetMBVars with the address, then the write call. The write
            ' call takes no arguments, so it works from the state prepared just before it.
            MBVariable.MBRegisterDataVar = 31
            MBVariable.SetMBVars(&H4015, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I27_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I27.CheckedChanged
        HarmonicScopeChannles(32) = Chk_Harmonics_I27.Checked
        Chart1.Series("I27").IsVisibleInLegend = Chk_Harmonics_I27.Checked
        If HarmonicScopeChannles(32) Then
            MBVariable.MBRegisterDataVar = 32
            MBVariable.SetMBVars(&H4015, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I28_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I28.CheckedChanged
        HarmonicScopeChannles(33) = Chk_Harmonics_I28.Checked
        Chart1.Series("I28").IsVisibleInLegend = Chk_Harmonics_I28.Checked
        If HarmonicScopeChannles(33) Then
            MBVariable.MBRegisterDataVar = 33
            MBVariable.SetMBVars(&H4015, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I29_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I29.CheckedChanged
        HarmonicScopeChannles(34) = Chk_Harmonics_I29.Checked
        Chart1.Series("I29").IsVisibleInLegend = Chk_Harmonics_I29.Checked
        If HarmonicScopeChannles(34) Then
            MBVariable.MBRegisterDataVar = 34
            MBVariable.SetMBVars(&H4015, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub

    Private Sub Chk_Harmonics_I30_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Harmonics_I30.CheckedChanged
        HarmonicScopeChannles(35) = Chk_Harmonics_I30.Checked
        Chart1.Series("I30").IsVisibleInLegend = Chk_Harmonics_I30.Checked
        If HarmonicScopeChannles(35) Then
            MBVariable.MBRegisterDataVar = 35
            MBVariable.SetMBVars(&H4015, 1, 1)
            MBVariable.Glb_WriteSingleRegister()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the scope handlers, the THD handlers send nothing to the device; they only record the
    ''' choice in HarmonicTHDChannels and toggle the legend entry. V1 to V3 use indices 0 to 2, U12
    ''' to U31 use 3 to 5, and I1 to I30 use 6 to 35, so In sits at n + 5 as in the scope array.
    ''' </summary>
    Private Sub Chk_THD_V1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_V1.CheckedChanged
        HarmonicTHDChannels(0) = Chk_THD_V1.Checked
        Chart_THD.Series("V1").IsVisibleInLegend = Chk_THD_V1.Checked
    End Sub

    Private Sub Chk_THD_V2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_V2.CheckedChanged
        HarmonicTHDChannels(1) = Chk_THD_V2.Checked
        Chart_THD.Series("V2").IsVisibleInLegend = Chk_THD_V2.Checked
    End Sub

    Private Sub Chk_THD_V3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_V3.CheckedChanged
        HarmonicTHDChannels(2) = Chk_THD_V3.Checked
        Chart_THD.Series("V3").IsVisibleInLegend = Chk_THD_V3.Checked
    End Sub

    Private Sub Chk_THD_U12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_U12.CheckedChanged
        HarmonicTHDChannels(3) = Chk_THD_U12.Checked
        Chart_THD.Series("U12").IsVisibleInLegend = Chk_THD_U12.Checked
    End Sub

    Private Sub Chk_THD_U23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_U23.CheckedChanged
        HarmonicTHDChannels(4) = Chk_THD_U23.Checked
        Chart_THD.Series("U23").IsVisibleInLegend = Chk_THD_U23.Checked
    End Sub

    Private Sub Chk_THD_U31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_U31.CheckedChanged
        HarmonicTHDChannels(5) = Chk_THD_U31.Checked
        Chart_THD.Series("U31").IsVisibleInLegend = Chk_THD_U31.Checked
    End Sub

    Private Sub Chk_THD_I1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I1.CheckedChanged
        HarmonicTHDChannels(6) = Chk_THD_I1.Checked
        Chart_THD.Series("I1").IsVisibleInLegend = Chk_THD_I1.Checked
    End Sub

    Private Sub Chk_THD_I2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I2.CheckedChanged
        HarmonicTHDChannels(7) = Chk_THD_I2.Checked
        Chart_THD.Series("I2").IsVisibleInLegend = Chk_THD_I2.Checked
    End Sub

    Private Sub Chk_THD_I3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I3.CheckedChanged
        HarmonicTHDChannels(8) = Chk_THD_I3.Checked
        Chart_THD.Series("I3").IsVisibleInLegend = Chk_THD_I3.Checked
    End Sub

    Private Sub Chk_THD_I4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I4.CheckedChanged
        HarmonicTHDChannels(9) = Chk_THD_I4.Checked
        Chart_THD.Series("I4").IsVisibleInLegend = Chk_THD_I4.Checked
    End Sub

    Private Sub Chk_THD_I5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I5.CheckedChanged
        HarmonicTHDChannels(10) = Chk_THD_I5.Checked
        Chart_THD.Series("I5").IsVisibleInLegend = Chk_THD_I5.Checked
    End Sub

    Private Sub Chk_THD_I6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I6.CheckedChanged
        HarmonicTHDChannels(11) = Chk_THD_I6.Checked
        Chart_THD.Series("I6").IsVisibleInLegend = Chk_THD_I6.Checked
    End Sub

    Private Sub Chk_THD_I7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I7.CheckedChanged
        HarmonicTHDChannels(12) = Chk_THD_I7.Checked
        Chart_THD.Series("I7").IsVisibleInLegend = Chk_THD_I7.Checked


    End Sub

    Private Sub Chk_THD_I8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I8.CheckedChanged
        HarmonicTHDChannels(13) = Chk_THD_I8.Checked
        Chart_THD.Series("I8").IsVisibleInLegend = Chk_THD_I8.Checked
    End Sub

    Private Sub Chk_THD_I9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I9.CheckedChanged
        HarmonicTHDChannels(14) = Chk_THD_I9.Checked
        Chart_THD.Series("I9").IsVisibleInLegend = Chk_THD_I9.Checked
    End Sub

    Private Sub Chk_THD_I10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I10.CheckedChanged
        HarmonicTHDChannels(15) = Chk_THD_I10.Checked
        Chart_THD.Series("I10").IsVisibleInLegend = Chk_THD_I10.Checked
    End Sub

    Private Sub Chk_THD_I11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I11.CheckedChanged
        HarmonicTHDChannels(16) = Chk_THD_I11.Checked
        Chart_THD.Series("I11").IsVisibleInLegend = Chk_THD_I11.Checked
    End Sub

    Private Sub Chk_THD_I12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I12.CheckedChanged
        HarmonicTHDChannels(17) = Chk_THD_I12.Checked
        Chart_THD.Series("I12").IsVisibleInLegend = Chk_THD_I12.Checked
    End Sub

    Private Sub Chk_THD_I13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I13.CheckedChanged
        HarmonicTHDChannels(18) = Chk_THD_I13.Checked
        Chart_THD.Series("I13").IsVisibleInLegend = Chk_THD_I13.Checked
    End Sub

    Private Sub Chk_THD_I14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I14.CheckedChanged
        HarmonicTHDChannels(19) = Chk_THD_I14.Checked
        Chart_THD.Series("I14").IsVisibleInLegend = Chk_THD_I14.Checked
    End Sub

    Private Sub Chk_THD_I15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I15.CheckedChanged
        HarmonicTHDChannels(20) = Chk_THD_I15.Checked
        Chart_THD.Series("I15").IsVisibleInLegend = Chk_THD_I15.Checked
    End Sub

    Private Sub Chk_THD_I16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I16.CheckedChanged
        HarmonicTHDChannels(21) = Chk_THD_I16.Checked
        Chart_THD.Series("I16").IsVisibleInLegend = Chk_THD_I16.Checked
    End Sub

    Private Sub Chk_THD_I17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I17.CheckedChanged
        HarmonicTHDChannels(22) = Chk_THD_I17.Checked
        Chart_THD.Series("I17").IsVisibleInLegend = Chk_THD_I17.Checked
    End Sub

    Private Sub Chk_THD_I18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I18.CheckedChanged
        HarmonicTHDChannels(23) = Chk_THD_I18.Checked
        Chart_THD.Series("I18").IsVisibleInLegend = Chk_THD_I18.Checked
    End Sub

    Private Sub Chk_THD_I19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I19.CheckedChanged
        HarmonicTHDChannels(24) = Chk_THD_I19.Checked
        Chart_THD.Series("I19").IsVisibleInLegend = Chk_THD_I19.Checked
    End Sub

    Private Sub Chk_THD_I20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I20.CheckedChanged
        HarmonicTHDChannels(25) = Chk_THD_I20.Checked
        Chart_THD.Series("I20").IsVisibleInLegend = Chk_THD_I20.Checked
    End Sub

    Private Sub Chk_THD_I21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I21.CheckedChanged
        HarmonicTHDChannels(26) = Chk_THD_I21.Checked
        Chart_THD.Series("I21").IsVisibleInLegend = Chk_THD_I21.Checked
    End Sub

    Private Sub Chk_THD_I22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I22.CheckedChanged
        HarmonicTHDChannels(27) = Chk_THD_I22.Checked
        Chart_THD.Series("I22").IsVisibleInLegend = Chk_THD_I22.Checked
    End Sub

    Private Sub Chk_THD_I23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I23.CheckedChanged
        HarmonicTHDChannels(28) = Chk_THD_I23.Checked
        Chart_THD.Series("I23").IsVisibleInLegend = Chk_THD_I23.Checked
    End Sub

    Private Sub Chk_THD_I24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I24.CheckedChanged
        HarmonicTHDChannels(29) = Chk_THD_I24.Checked
        Chart_THD.Series("I24").IsVisibleInLegend = Chk_THD_I24.Checked
    End Sub

    Private Sub Chk_THD_I25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I25.CheckedChanged
        HarmonicTHDChannels(30) = Chk_THD_I25.Checked
        Chart_THD.Series("I25").IsVisibleInLegend = Chk_THD_I25.Checked
    End Sub

    Private Sub Chk_THD_I26_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I26.CheckedChanged
        HarmonicTHDChannels(31) = Chk_THD_I26.Checked
        Chart_THD.Series("I26").IsVisibleInLegend = Chk_THD_I26.Checked
    End Sub

    Private Sub Chk_THD_I27_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I27.CheckedChanged
        HarmonicTHDChannels(32) = Chk_THD_I27.Checked
        Chart_THD.Series("I27").IsVisibleInLegend = Chk_THD_I27.Checked
    End Sub

    Private Sub Chk_THD_I28_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I28.CheckedChanged
        HarmonicTHDChannels(33) = Chk_THD_I28.Checked
        Chart_THD.Series("I28").IsVisibleInLegend = Chk_THD_I28.Checked
    End Sub

    Private Sub Chk_THD_I29_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I29.CheckedChanged
        HarmonicTHDChannels(34) = Chk_THD_I29.Checked
        Chart_THD.Series("I29").IsVisibleInLegend = Chk_THD_I29.Checked
    End Sub

    Private Sub Chk_THD_I30_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_THD_I30.CheckedChanged
        HarmonicTHDChannels(35) = Chk_THD_I30.Checked
        Chart_THD.Series("I30").IsVisibleInLegend = Chk_THD_I30.Checked
    End Sub

    ''' <summary>
    ''' Prompts for a counter reading, checks it, multiplies it by tmpMultiply and passes it with
    ''' tmpAddr to Write_CounterValueUint32, then reports the result in a message box. Each Set
    ''' button below passes 10, so typing 1234 sends 12340.
    ''' </summary>
    Private Sub Write_CounterValue(ByVal tmpMultiply As Integer, ByVal tmpAddr As UShort)
        Try
            Dim InpStr As String
            Dim UIntegerVal As UInt32 = 0
            InpStr = InputBox("Set Counter Value :", "Rainbow Plus", "")
            ' A cancelled or empty prompt returns an empty string, which fails IsNumeric and shows
            ' the non-numeric message.
            If IsNumeric(InpStr) Then
                If Mdl_Extensions.IsUint32(InpStr) Then
                    UInt32.TryParse(InpStr, UIntegerVal)
                    ' UInt32 times Integer gives a Long, and that Long is narrowed back to UInt32
                    ' for the call. A product above UInt32.MaxValue throws, and the Catch
                    ' reports the update as failed.
                    If Write_CounterValueUint32(UIntegerVal * tmpMultiply, tmpAddr) Then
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
    ''' Returns True only when the unlock returns 1, the two-register staging write returns 1 and
    ''' the final single-register write returns a nonzero result. Any exception along the way also
    ''' gives False.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInt32, ByVal Addr As UShort) As Boolean
        Try
            Dim myResult As Integer = UnLockDevCnfgRdPassWord()
            If (myResult = 1) Then

                ' The 32-bit value is split into 16-bit words, with the high word in slot 1 and
                ' the low word in slot 0; >> binds tighter than And in VB. For CVal = 123456
                ' (&H1E240), slot 1 gets 1 and slot 0 gets &HE240 = 57920.
                MBVariable.MBWrRegBuf(1) = CVal >> 16 And &HFFFF
                MBVariable.MBWrRegBuf(0) = CVal And &HFFFF
                ' Two registers starting at &H1000 are written from MBWrRegBuf. The counter's own
                ' address receives &HAAAA only after this staging write returns 1, so when staging
                ' fails the counter register is not written.
                MBVariable.SetMBVars(&H1000, 2, 1)
                myResult = MBVariable.Glb_WriteMultiRegister()
                If myResult = 1 Then
                    MBVariable.MBRegisterDataVar = &HAAAA
                    MBVariable.SetMBVars(Addr, 1, 1)
                    ' This test accepts any nonzero return, whereas ResetCounters requires exactly
                    ' 1 from the same call.
                    If MBVariable.Glb_WriteSingleRegister Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
            ' Reached when the unlock result is not 1; no register is written in that case.
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The Set buttons all pass multiplier 10. The first four counters use addresses &amp;H4008 to
    ''' &amp;H400B, the second four use &amp;H400D to &amp;H4010, and none of the eight uses
    ''' &amp;H400C.
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H4008)
    End Sub

    Private Sub Btn_Counters_kWExp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H4009)
    End Sub

    Private Sub Btn_Counters_kVArInd1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400A)
    End Sub

    Private Sub Btn_Counters_kVArCap1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400B)
    End Sub

    Private Sub Btn_Counters_kWImp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400D)
    End Sub

    Private Sub Btn_Counters_kWExp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400E)
    End Sub

    Private Sub Btn_Counters_kVArInd2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H400F)
    End Sub

    Private Sub Btn_Counters_kVArCap2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(10, &H4010)
    End Sub

    Private Sub Btn_Reset_MinCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' ResetCounters writes the codes 92 to 106 in turn to register &H4003. The maximum
            ' reset below uses 107 to 121, so the two runs of 15 codes sit next to each other.
            If ResetCounters(&H4003, 15, 92) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlocks the device, then writes startIndx, startIndx + 1, and so on up to startIndx + cCount
    ''' - 1, one write each, to register Addr. It returns False at the first write whose result is
    ''' not 1, and writes already sent are not undone. With cCount 0 it returns True after the
    ''' unlock without writing anything.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Integer, ByVal cCount As Integer, ByVal startIndx As Integer) As Boolean
        Dim myResult As Integer = UnLockDevCnfgRdPassWord()
        Dim indx As Integer
        If myResult = 1 Then
            For indx = 0 To cCount - 1
                MBVariable.MBRegisterDataVar = indx + startIndx
                MBVariable.SetMBVars(Addr, 1, 1)
                If MBVariable.Glb_WriteSingleRegister <> 1 Then Return False
            Next
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Btn_Reset_MaxCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If ResetCounters(&H4003, 15, 107) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unpacks one event record of 32 words, RawData(0) to RawData(31), into eventLog; a shorter
    ''' array raises IndexOutOfRangeException at the first missing index. In Convert_MBUshortToUint8
    ''' calls the second argument is the word and the third, 0 or 1, picks a byte within it, so one
    ''' word carries two 8-bit fields. ByRef lets the assignments reach the caller's variable even
    ''' if EventLog is a structure.
    ''' </summary>
    Private Sub Resolve_EventLogRawData(ByRef eventLog As EventLog, ByRef RawData() As UInt16)

        ' Words 0 and 1 hold the packed timestamp that Resolve_EventDate decodes later. Words 2 to
        ' 5 supply the event code, argument, input state and output state bytes.
        eventLog.RecordTime = Convert_MBUshortToUint32(RawData, 0)

        eventLog.Evnt = Convert_MBUshortToUint8(RawData, 2, 0)
        eventLog.Arg = Convert_MBUshortToUint8(RawData, 2, 1)
        eventLog.InputStates(0) = Convert_MBUshortToUint8(RawData, 3, 0)
        eventLog.OutStates(0) = Convert_MBUshortToUint8(RawData, 4, 0)
        eventLog.OutStates(1) = Convert_MBUshortToUint8(RawData, 4, 1)
        eventLog.OutStates(2) = Convert_MBUshortToUint8(RawData, 5, 0)


        ' Words 6 to 19 are copied unscaled; transformer ratios and sign conversion are applied
        ' only when the row is built in Resolve_EventLogData. Words 20 to 24 are not read here.
        eventLog.R_V1 = RawData(6)
        eventLog.R_V2 = RawData(7)
        eventLog.R_V3 = RawData(8)
        eventLog.R_U12 = RawData(9)
        eventLog.R_U23 = RawData(10)
        eventLog.R_U31 = RawData(11)
        eventLog.R_I1 = RawData(12)
        eventLog.R_I2 = RawData(13)
        eventLog.R_I3 = RawData(14)
        eventLog.R_Freq = RawData(15)
        eventLog.R_TotP = RawData(16)
        eventLog.R_TotQ = RawData(17)
        eventLog.R_TotS = RawData(18)
        eventLog.R_Cos = RawData(19)

        ' AlarmBits is built from words 25 and 26.
        eventLog.AlarmBits = Convert_MBUshortToUint32(RawData, 25)

        ' The nine THD bytes fill words 27 to 30 and byte 0 of word 31. Byte 1 of word 31 goes
        ' into no field but is still counted in the checksum below.
        eventLog.R_THD(0) = Convert_MBUshortToUint8(RawData, 27, 0)
        eventLog.R_THD(1) = Convert_MBUshortToUint8(RawData, 27, 1)
        eventLog.R_THD(2) = Convert_MBUshortToUint8(RawData, 28, 0)
        eventLog.R_THD(3) = Convert_MBUshortToUint8(RawData, 28, 1)
        eventLog.R_THD(4) = Convert_MBUshortToUint8(RawData, 29, 0)
        eventLog.R_THD(5) = Convert_MBUshortToUint8(RawData, 29, 1)
        eventLog.R_THD(6) = Convert_MBUshortToUint8(RawData, 30, 0)
        eventLog.R_THD(7) = Convert_MBUshortToUint8(RawData, 30, 1)
        eventLog.R_THD(8) = Convert_MBUshortToUint8(RawData, 31, 0)

        ' The checksum adds all 64 bytes of words 0 to 31, including those not stored in fields,
        ' and keeps the low 8 bits. A zero sum is stored as 118 instead. A nonzero sum that is a
        ' multiple of 256, such as 512, still stores 0, and a sum of 1000 stores 1000 And 255 =
        ' 232.
        Dim CRC As Integer = 0
        For myCount As Integer = 0 To 31
            For i As Integer = 0 To 1
                CRC = CRC + Convert_MBUshortToUint8(RawData, myCount, i)
            Next
        Next
        If CRC = 0 Then
            eventLog.R_CRC = 118
        Else
            eventLog.R_CRC = CRC And &HFF
        End If

    End Sub

    ''' <summary>
    ''' Builds the empty 15-column Events table that LoadEvents fills. It must run before
    ''' LoadEvents, which reads EventsDataSet.Tables(0) and so relies on this table being the first
    ''' in the set. Column positions here are the cell indices Resolve_EventLogData writes, so
    ''' inserting or reordering a column shifts every value after it.
    ''' </summary>
    Private Sub Init_EventsTable()
        Dim EventsTable As New DataTable("Events")

        ' Event No is the only integer column; the rest hold preformatted text, so sorting the
        ' grid on them compares strings.
        EventsTable.Columns.Add("Event No", GetType(System.Int32))
        EventsTable.Columns.Add("Date", GetType(System.String))
        EventsTable.Columns.Add("Type", GetType(System.String))
        EventsTable.Columns.Add("Alarms", GetType(System.String))
        EventsTable.Columns.Add("Phase - N", GetType(System.String))
        EventsTable.Columns.Add("Phase-Phase", GetType(System.String))
        EventsTable.Columns.Add("Currents", GetType(System.String))
        EventsTable.Columns.Add("Freq", GetType(System.String))
        EventsTable.Columns.Add("Total P", GetType(System.String))
        EventsTable.Columns.Add("Total Q", GetType(System.String))
        EventsTable.Columns.Add("Total S", GetType(System.String))
        EventsTable.Columns.Add("Cos", GetType(System.String))
        EventsTable.Columns.Add("THD-V", GetType(System.String))
        EventsTable.Columns.Add("THD-U", GetType(System.String))
        EventsTable.Columns.Add("THD-I", GetType(System.String))

        EventsDataSet.Tables.Add(EventsTable)

    End Sub


    ''' <summary>
    ''' Rebuilds the event grid from Records. It unbinds the grid, empties RecordsSorted and the
    ''' Events table, reorders the 250-slot buffer around EventIndexPointer, converts each entry
    ''' into a row, and binds the grid again.
    ''' </summary>
    Private Sub LoadEvents()
        Try
            Dim counter As Integer

            ' The grid stays unbound while the table is cleared and refilled and is bound again
            ' only at the end, so an exception partway through leaves the grid with no data
            ' source.
            Dgv_DataLog.DataSource = Nothing
            RecordsSorted.Clear()
            EventsDataSet.Tables(0).Clear()
            Dim minIndex As UShort = 0
            If EventIndexPointer >= 250 Then

                ' At 250 or more, Indx - minIndex runs from 249 down to 0, so Records is read from
                ' slot 249 to slot 0 whatever the pointer's value. For a pointer of 300, minIndex
                ' is 50 and Indx runs from 299 to 50.
                minIndex = EventIndexPointer - 250
                Dim Indx As Integer
                For Indx = EventIndexPointer - 1 To minIndex Step -1
                    RecordsSorted.Add(Records(Indx - minIndex))
                Next

            Else
                ' Below 250 the buffer is read as a ring: slots EventIndexPointer - 1 down to 0,
                ' then 249 down to EventIndexPointer. A pointer of 100 gives 99 to 0 and then 249
                ' to 100, 250 entries in all; a pointer of 0 leaves the first loop empty and gives
                ' 249 to 0.
                Dim Indx As Integer
                For Indx = EventIndexPointer - 1 To 0 Step -1
                    RecordsSorted.Add(Records(Indx))
                Next

                For Indx = 249 To EventIndexPointer Step -1
                    RecordsSorted.Add(Records(Indx))
                Next

            End If


            ' Event No is the entry's position in RecordsSorted, counted from 0, not a value
            ' stored in the record.
            counter = 0

            For Each logEntry As EventLog In RecordsSorted
                Resolve_EventLogData(EventsDataSet.Tables(0), logEntry, counter)
                counter += 1
            Next

            Dgv_DataLog.DataSource = EventsDataSet.Tables(0)

        Catch ex As Exception
            ' Errors are dropped without a message unless EXCEPTION_MSG_PERMISSION is set.
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_430/LoadEvents()-->" _
                                & vbNewLine & ex.Message,
                                MBVariable.MsgBxPrgTitleStr,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Turns one EventLog into a row whose cell indices follow the column order from
    ''' Init_EventsTable and appends it to tmpTable. VoltTrfRatio, CurrTrfRatio and ActRatio are
    ''' read at call time, so after a ratio changes, stored records display with the new ratio on
    ''' the next LoadEvents.
    ''' </summary>
    Private Sub Resolve_EventLogData(ByRef tmpTable As DataTable, ByRef logValues As EventLog, ByVal indx As Integer)
        Dim tmpRow As DataRow
        tmpRow = tmpTable.NewRow

        tmpRow(0) = indx
        tmpRow(1) = Resolve_EventDate(logValues.RecordTime)
        ' Cells 2 and 3 (Type, Alarms) are not assigned in this method; the row goes to
        ' Resolve_EvenAlarmsAndArguments together with the event code and its argument.
        Resolve_EvenAlarmsAndArguments(logValues.Evnt, logValues.Arg, tmpRow)

        tmpRow(4) = "V1 :" & Convert_CalcTypeWithType(logValues.R_V1 * VoltTrfRatio, MB411_CalcTypes.VOLTt) _
                & vbNewLine & "V2 :" & Convert_CalcTypeWithType(logValues.R_V2 * VoltTrfRatio, MB411_CalcTypes.VOLTt) _
                & vbNewLine & "V3 :" & Convert_CalcTypeWithType(logValues.R_V3 * VoltTrfRatio, MB411_CalcTypes.VOLTt)
        tmpRow(5) = "U12 :" & Convert_CalcTypeWithType(logValues.R_U12 * VoltTrfRatio, MB411_CalcTypes.VOLTt) _
               & vbNewLine & "U23 :" & Convert_CalcTypeWithType(logValues.R_U23 * VoltTrfRatio, MB411_CalcTypes.VOLTt) _
               & vbNewLine & "U31 :" & Convert_CalcTypeWithType(logValues.R_U31 * VoltTrfRatio, MB411_CalcTypes.VOLTt)
        ' Current is the raw word times CurrTrfRatio, divided by 10. The / operator gives a Double
        ' and CInt rounds halves to even, so with a ratio of 1 a raw 1235 gives 124 and a raw 1225
        ' gives 122.
        tmpRow(6) = "I1 :" & Convert_CalcTypeWithType(CInt(logValues.R_I1 * CurrTrfRatio / 10), MB411_CalcTypes.CURRNTt) _
               & vbNewLine & "I2 :" & Convert_CalcTypeWithType(CInt(logValues.R_I2 * CurrTrfRatio / 10), MB411_CalcTypes.CURRNTt) _
               & vbNewLine & "I3 :" & Convert_CalcTypeWithType(CInt(logValues.R_I3 * CurrTrfRatio / 10), MB411_CalcTypes.CURRNTt)
        tmpRow(7) = Convert_CalcTypeWithType(logValues.R_Freq, MB411_CalcTypes.FREQt)
        ' Power words pass through Convert_Uint16ToInt16 before ActRatio is applied, unlike the
        ' voltage and current words. Cos goes through the same conversion without a ratio, and
        ' frequency is passed raw.
        tmpRow(8) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotP) * ActRatio, MB411_CalcTypes.kWt)
        tmpRow(9) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotQ) * ActRatio, MB411_CalcTypes.kVArt)
        tmpRow(10) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_TotS) * ActRatio, MB411_CalcTypes.kVAt)
        tmpRow(11) = Convert_CalcTypeWithType(Convert_Uint16ToInt16(logValues.R_Cos), MB411_CalcTypes.COSt)
        ' THD cells read R_THD 0 to 2 for V, 3 to 5 for U and 6 to 8 for I, the order in which
        ' Resolve_EventLogRawData filled them from words 27 to 31.
        tmpRow(12) = "THD-V1 :" & Convert_CalcTypeWithType(logValues.R_THD(0), MB411_CalcTypes.RATEt) _
               & vbNewLine & "THD-V2 :" & Convert_CalcTypeWithType(logValues.R_THD(1), MB411_CalcTypes.RATEt) _
               & vbNewLine & "THD-V3 :" & Convert_CalcTypeWithType(logValues.R_THD(2), MB411_CalcTypes.RATEt)
        tmpRow(13) = "THD-U12 :" & Convert_CalcTypeWithType(logValues.R_THD(3), MB411_CalcTypes.RATEt) _
              & vbNewLine & "THD-U23 :" & Convert_CalcTypeWithType(logValues.R_THD(4), MB411_CalcTypes.RATEt) _
              & vbNewLine & "THD-U31 :" & Convert_CalcTypeWithType(logValues.R_THD(5), MB411_CalcTypes.RATEt)
        tmpRow(14) = "THD-I1 :" & Convert_CalcTypeWithType(logValues.R_THD(6), MB411_CalcTypes.RATEt) _
                & vbNewLine & "THD-I2 :" & Convert_CalcTypeWithType(logValues.R_THD(7), MB411_CalcTypes.RATEt) _
                & vbNewLine & "THD-I3 :" & Convert_CalcTypeWithType(logValues.R_THD(8), MB411_CalcTypes.RATEt)


        tmpTable.Rows.Add(tmpRow)

    End Sub

    ''' <summary>
    ''' Decodes the packed 32-bit RecordTime into a day.month.year line and an hour.minute.second
    ''' line. The offset and width pairs passed to Get_MaskedValue, 0/5, 5/6, 11/5, 16/5, 21/4 and
    ''' 25/7, cover all 32 bits without overlap.
    ''' </summary>
    Private Function Resolve_EventDate(ByVal tmpDate As UInt32) As String
        Dim tmpString As String = ""
        ' The 5-bit seconds field is doubled by the shift, so only even seconds from 0 to 62 can
        ' appear; a field value of 29 shows as 58.
        Dim tmpSeconds As Integer = Get_MaskedValue(tmpDate, 0, 5) << 1
        Dim tmpMinutes As Integer = Get_MaskedValue(tmpDate, 5, 6)
        Dim tmpHour As Integer = Get_MaskedValue(tmpDate, 11, 5)
        Dim tmpDay As Integer = Get_MaskedValue(tmpDate, 16, 5)
        Dim tmpMonth As Integer = Get_MaskedValue(tmpDate, 21, 4)
        ' The 7-bit year field is an offset from 2000, so years run from 2000 to 2127.
        Dim tmpYear As Integer = Get_MaskedValue(tmpDate, 25, 7) + 2000
        ' No part is zero-padded. Day 5, month 3, year field 24, hour 9, minutes 7 and seconds
        ' field 10 give "5.3.2024" and "9.7.20".
        tmpString = tmpDay.ToString & "." & tmpMonth.ToString & "." & tmpYear.ToString _
                & vbNewLine & tmpHour.ToString & "." & tmpMinutes.ToString & "." & tmpSeconds.ToString
        Return tmpString

    End Function

End Class
End Namespace
