' Copies a device's configuration registers onto the module configuration page of the form,
' limiting each value to what its control can hold. SetPageModuleConfig reads the word arrays of
' CnfgPrgPrm and CnfgExtrPrm. It splits packed words into bytes or bits and passes them to the
' small helpers above it. The helpers limit values to a control's range, format packed IP and time
' words as text, and test single bits. Each helper catches its own exceptions. SetPageModuleConfig
' has one outer handler, so a failure partway through leaves the remaining controls with their
' previous values.
Imports System.IO.Ports
Imports VB = Microsoft.VisualBasic
Imports System.Math


Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Limits val to the control's Minimum..Maximum before assigning, so an out-of-range register
    ''' value shows as the nearest limit instead of raising ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UShort)
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            ' The message box is behind a constant false condition, so any exception here ends the
            ' call without notice and leaves the control unchanged.
            If (0) Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Decimal overload for values that were scaled before the call and may have a fraction, such
    ''' as a register divided by 10, which the UShort overload could not take.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If (0) Then MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Takes a fixed-point integer whose implied decimal places match the control's DecimalPlaces.
    ''' For example, with DecimalPlaces 1, val 125 becomes 12.5.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Try
            Dim valD As Double
            ' The comparison uses the scaled value (val divided by 10 to the power DecimalPlaces),
            ' so limits are checked in the control's own units rather than in raw counts.
            If val / (10 ^ numUpDown.DecimalPlaces) > numUpDown.Maximum Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf val / (10 ^ numUpDown.DecimalPlaces) < numUpDown.Minimum Then
                numUpDown.Value = numUpDown.Minimum
            Else
                valD = val
                ' Only 0, 1 and 2 decimal places are handled, and for any other setting the Value
                ' is left as it was.
                Select Case numUpDown.DecimalPlaces
                    Case 0
                        numUpDown.Value = valD
                    Case 1
                        numUpDown.Value = valD / 10
                    Case 2
                        numUpDown.Value = valD / 100
                End Select
            End If
        Catch ex As Exception
            If (0) Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Limits Ix to the list's valid indexes. With an empty list, Count - 1 is -1, so any index
    ''' takes the first branch and the selection is cleared. The Ix &lt; 0 branch can never be
    ''' reached for a UShort.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UShort)
        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex As Exception
            If (0) Then MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Integer overload, where the Ix &lt; 0 branch does apply: a negative index selects the first
    ''' item.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)
        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex As Exception
            If (0) Then MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Turns two 16-bit words into a twelve-digit string of four zero-padded octets with no
    ''' separators, taking the low byte of each word before its high byte.
    ''' </summary>
    Private Function CnvrtIpIntToStr(IpVal1 As UShort, IpVal2 As UShort) As String
        Try
            Dim IpValStr As String
            IpValStr = ""
            ' Worked example: IpVal1 = &HA8C0 gives 192 then 168, and IpVal2 = &H0101 gives 1 then
            ' 1, so the result is "192168001001".
            IpValStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal1 And &HFF, (IpVal1 >> 8) And &HFF, IpVal2 And &HFF, (IpVal2 >> 8) And &HFF)
            Return IpValStr
        Catch ex As Exception
            If (0) Then MsgBox("CnvrtIpIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Same twelve-digit form built from the first four bytes of an array. A shorter or Nothing
    ''' array raises an exception, which is caught and returns "".
    ''' </summary>
    Private Function CnvrtIpBytToStr(IpVal As Byte()) As String
        Try
            Dim IpValStr As String
            IpValStr = ""
            IpValStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            Return IpValStr
        Catch ex As Exception
            If (0) Then MsgBox("CnvrtIpBytToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Unpacks a time word with the hour in the low byte and the minutes in the high byte, placed
    ''' on a fixed date.
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(DtTMVal As UShort) As String
        Try
            Dim DtTmStr As String = ""

            ' Either byte out of range gives midnight. The fixed date 01.01.2001 reads the same
            ' whichever way day and month are ordered.
            If (DtTMVal And &HFF) > 23 Or (DtTMVal >> 8) > 59 Then Return ("01.01.2001 00:00")
            ' Example: &H1E08 has low byte 8 and high byte 30, so the result is "01.01.2001
            ' 08:30".
            DtTmStr = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And &HFF, DtTMVal >> 8)
            Return DtTmStr

        Catch ex As Exception
            If (0) Then MsgBox("CnvrtDtTmIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return ("01.01.2001 00:00")
        End Try
    End Function

    ''' <summary>
    ''' True when Val ANDed with BSET(BitIx) is non-zero. Any exception returns False, so the
    ''' checkbox shows as unticked.
    ''' </summary>
    Private Function ChckBitOnValue(Val As UShort, ByVal BitIx As Integer) As Boolean
        Try
            If Val And BSET(BitIx) Then Return True
            Return False
        Catch ex As Exception
            If (0) Then MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills every module configuration control from the register copies in memory. It sends
    ''' nothing to the device, so those arrays must be loaded before this runs.
    ''' </summary>
    Private Sub SetPageModuleConfig()
        Try
            Dim tempValUs As UShort
            Dim tempValS As Integer
            Dim tempValUs0 As UShort
            Dim MaxIx As UShort
            ' Plain SRegParam words go straight to controls, and the helpers limit any value the
            ' control cannot show.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LcdCntrst, CnfgPrgPrm.SRegParam(0))
            SetNumUpDwnValue(NumUpDwn_Cnfg_ScrnScrlTmr, CnfgPrgPrm.SRegParam(1))

            SetNumUpDwnValue(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses, CnfgPrgPrm.SRegParam(6))

            SetNumUpDwnValue(NumUpDwn_Cnfg_RtcCoef, CnfgPrgPrm.SRegParam(16))
            SetCmbBxIndex(CmbBx_Cnfg_GDefDsply, CnfgPrgPrm.SRegParam(3))
            SetCmbBxIndex(CmbBx_Cnfg_Lng, CnfgPrgPrm.SRegParam(2))

            ' The largest index allowed for the functionality combo depends on DeviceType: 5 for
            ' type 1, and 3 for any other type.
            MaxIx = 0
            If DeviceType = 1 Then
                MaxIx = 5
            ElseIf DeviceType = 2 Then
                MaxIx = 3
            Else
                MaxIx = 3
            End If
            If CnfgPrgPrm.SRegParam(44) > MaxIx Then
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, MaxIx)
            Else
                ' 16 + 28 is index 44, the same register tested above, so both branches work on
                ' one value.
                SetCmbBxIndex(CmbBx_Cnfg_UntFnctntly, CnfgPrgPrm.SRegParam(16 + 28))
            End If

            ' The register holds the relay time in units five times smaller than the control's.
            ' For example, 12 is shown as 60.
            tempValS = CInt(CnfgPrgPrm.SRegParam(15)) * 5
            ' The mask keeps the product in UShort range before the implicit conversion. For
            ' example, 13108 * 5 = 65540 becomes 4 rather than raising an overflow.
            tempValUs = &HFFFF And tempValS

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOn, tempValUs)

            tempValS = CInt(CnfgPrgPrm.SRegParam(43)) * 5
            tempValUs = &HFFFF And tempValS

            SetNumUpDwnValue(NumUpDwn_Cnfg_FlshRlyOff, tempValUs)

            SetNumUpDwnValue(NumUpDwn_Cnfg_AlrmRly, CnfgPrgPrm.SRegParam(5))
            SetNumUpDwnValue(NumUpDwn_Cnfg_FltHldOf, CnfgPrgPrm.SRegParam(4))

            ' BitParam(1) holds one flag per bit. The bit numbers here must match the device's
            ' layout, and a bit moved on one side breaks the display without raising an error.
            tempValUs0 = CnfgPrgPrm.BitParam(1)
            ChckBx_Cnfg_StsPrmptEn.Checked = ChckBitOnValue(tempValUs0, 14)
            ChckBx_Cnfg_RemConEn.Checked = ChckBitOnValue(tempValUs0, 12)
            ChckBx_Cnfg_EngCntOnly.Checked = ChckBitOnValue(tempValUs0, 13)
            ChckBx_Cnfg_EvntPrdc.Checked = ChckBitOnValue(tempValUs0, 5)
            ChckBx_Cnfg_EvntMdChng.Checked = ChckBitOnValue(tempValUs0, 6)
            ChckBx_Cnfg_EvntMnFail.Checked = ChckBitOnValue(tempValUs0, 7)
            ChckBx_Cnfg_EvntMnRstr.Checked = ChckBitOnValue(tempValUs0, 8)
            ChckBx_Cnfg_EvntShtDwn.Checked = ChckBitOnValue(tempValUs0, 9)
            ChckBx_Cnfg_EvntLdDmp.Checked = ChckBitOnValue(tempValUs0, 10)
            ChckBx_Cnfg_EvntWrn.Checked = ChckBitOnValue(tempValUs0, 11)
            ChckBx_Cnfg_EvntPgmEnt.Checked = ChckBitOnValue(tempValUs0, 15)

            ' One bit chooses between two radio buttons or two combo items, so a cleared bit
            ' always selects the second option rather than leaving the earlier state.
            If ChckBitOnValue(tempValUs0, 3) Then RdBtn_Cnfg_CTLctn_Load.Checked = True Else RdBtn_Cnfg_CTLctn_Gens.Checked = True
            If ChckBitOnValue(tempValUs0, 4) Then CmbBx_Cnfg_MdExrPrd.SelectedIndex = 1 Else CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0

            ' BitParam(0) is read again further down for the exercise flags, after the limit
            ' labels have been refreshed.
            tempValUs0 = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_IntAlrmRly.Checked = ChckBitOnValue(tempValUs0, 0)
            ChckBx_Cnfg_WrnBfrStrt.Checked = ChckBitOnValue(tempValUs0, 12)
            ChckBx_Cnfg_LtchAllWrn.Checked = ChckBitOnValue(tempValUs0, 13)
            ChckBx_Cnfg_EmrBckUp.Checked = ChckBitOnValue(tempValUs0, 2)
            ChckBx_Cnfg_DlydSimMain.Checked = ChckBitOnValue(tempValUs0, 4)
            ChckBx_Cnfg_OilPrsSwPr.Checked = ChckBitOnValue(tempValUs0, 9)

            tempValUs0 = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_DisStopLoadDump.Checked = ChckBitOnValue(tempValUs0, 14)
            tempValUs0 = CnfgPrgPrm.BitParam(3)
            ChckBx_Cnfg_SmsCommandsEnb.Checked = ChckBitOnValue(tempValUs0, 0)
            ChckBx_Cnfg_OpenWithLastMode.Checked = ChckBitOnValue(tempValUs0, 1)
            ChckBx_Cnfg_CheckAutoNotReady.Checked = ChckBitOnValue(tempValUs0, 3)
            ChckBx_Cnfg_EMailOnMainsChange.Checked = ChckBitOnValue(tempValUs0, 2)
            ChckBx_FuelCounterPulsesFromMPU.Checked = ChckBitOnValue(tempValUs0, 4)
            If ChckBitOnValue(tempValUs0, 5) Then CmbBx_FuelVolumeUnit.SelectedIndex = 1 Else CmbBx_FuelVolumeUnit.SelectedIndex = 0
            ChckBx_Cnfg_SmsOnEngineRunStop.Checked = ChckBitOnValue(tempValUs0, 6)
            ChckBx_Cnfg_EMailOnEngineRunStop.Checked = ChckBitOnValue(tempValUs0, 7)
            If ChckBitOnValue(tempValUs0, 8) Then CmbBx_FuelCntType.SelectedIndex = 1 Else CmbBx_FuelCntType.SelectedIndex = 0
            ChckBx_Cnfg_Module_Tmrs_DualEqAging.Checked = ChckBitOnValue(tempValUs0, 9)
            ChckBx_Cnfg_CTSec.Checked = ChckBitOnValue(tempValUs0, 10)
            ChckBx_Cnfg_StpStsScr.Checked = ChckBitOnValue(tempValUs0, 13)
            ChckBx_Cnfg_GSMLocActive.Checked = ChckBitOnValue(tempValUs0, 14)

            ' Each limit label setter is called with the same &HFF argument after the bit words
            ' above are on the form.
            GensVoltLimLblSet(&HFF)
            GensFrqLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            MainsFrqLimLblSet(&HFF)
            EngRpmLimLblSet(&HFF)

            tempValUs0 = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_MdExrOnLd.Checked = ChckBitOnValue(tempValUs0, 3)
            ChckBx_Cnfg_MdExrEnb.Checked = ChckBitOnValue(tempValUs0, 15)
            ' Passes the enable state just loaded, so the exercise controls follow the register
            ' rather than the checkbox's earlier state.
            ExrcsPageGrpBxEnable(ChckBx_Cnfg_MdExrEnb.Checked)

            ' Seven exercise slots each use three registers from 30 on: a packed word (low byte
            ' week index, high byte day index), a start time, then a duration. Slot k begins at 30
            ' + 3 × (k − 1).
            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk1, CnfgExtrPrm.SRegParam(30) And &HFFUS)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay1, CnfgExtrPrm.SRegParam(30) >> 8)
            ' A time that does not convert, such as an hour above 23, shows as 00:00.
            DtTmPckr_ExrStrTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(31))
            ' The duration uses the same hour-and-minute packing as the start time, so it too
            ' shows as a time of day.
            DtTmPckr_ExrDrtTm1.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(32))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk2, CnfgExtrPrm.SRegParam(33) And &HFFUS)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay2, CnfgExtrPrm.SRegParam(33) >> 8)
            DtTmPckr_ExrStrTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(34))
            DtTmPckr_ExrDrtTm2.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(35))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk3, CnfgExtrPrm.SRegParam(36) And &HFFUS)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay3, CnfgExtrPrm.SRegParam(36) >> 8)
            DtTmPckr_ExrStrTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(37))
            DtTmPckr_ExrDrtTm3.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(38))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk4, CnfgExtrPrm.SRegParam(39) And &HFFUS)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay4, CnfgExtrPrm.SRegParam(39) >> 8)
            DtTmPckr_ExrStrTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(40))
            DtTmPckr_ExrDrtTm4.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(41))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk5, CnfgExtrPrm.SRegParam(42) And &HFFUS)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay5, CnfgExtrPrm.SRegParam(42) >> 8)
            DtTmPckr_ExrStrTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(43))
            DtTmPckr_ExrDrtTm5.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(44))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk6, CnfgExtrPrm.SRegParam(45) And &HFFUS)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay6, CnfgExtrPrm.SRegParam(45) >> 8)
            DtTmPckr_ExrStrTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(46))
            DtTmPckr_ExrDrtTm6.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(47))

            SetCmbBxIndex(CmbBx_Cnfg_MdExrWk7, CnfgExtrPrm.SRegParam(48) And &HFFUS)
            SetCmbBxIndex(CmbBx_Cnfg_MdExrDay7, CnfgExtrPrm.SRegParam(48) >> 8)
            DtTmPckr_ExrStrTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(49))
            DtTmPckr_ExrDrtTm7.Value = CnvrtDtTmIntToStr(CnfgExtrPrm.SRegParam(50))

            ' Each weekday uses two registers. The first supplies items 0–15 from its 16 bits, and
            ' the low 8 bits of the second supply items 16–23. Each list must therefore hold at
            ' least 24 items, or SetItemChecked raises an exception and the rest of the page is
            ' skipped.
            tempValUs0 = CnfgExtrPrm.SRegParam(16)
            For i As Integer = 0 To 16 - 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(17)
            For i As Integer = 0 To 8 - 1
                ChckdLBx_Cnfg_WklySch_Mon.SetItemChecked(i + 16, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(18)
            For i As Integer = 0 To 16 - 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i, ChckBitOnValue(tempValUs0, i))
            Next
            ' Tuesday's second word is read at the index given by the constant HarmChnIxMax rather
            ' than by a literal like the other days.
            tempValUs0 = CnfgExtrPrm.SRegParam(HarmChnIxMax)
            For i As Integer = 0 To 8 - 1
                ChckdLBx_Cnfg_WklySch_Tue.SetItemChecked(i + 16, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(20)
            For i As Integer = 0 To 16 - 1
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(21)
            For i As Integer = 0 To 8 - 1
                ChckdLBx_Cnfg_WklySch_Wed.SetItemChecked(i + 16, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(22)
            For i As Integer = 0 To 16 - 1
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(23)
            For i As Integer = 0 To 8 - 1
                ChckdLBx_Cnfg_WklySch_Thu.SetItemChecked(i + 16, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(24)
            For i As Integer = 0 To 16 - 1
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(25)
            For i As Integer = 0 To 8 - 1
                ChckdLBx_Cnfg_WklySch_Fri.SetItemChecked(i + 16, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(26)
            For i As Integer = 0 To 16 - 1
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(27)
            For i As Integer = 0 To 8 - 1
                ChckdLBx_Cnfg_WklySch_Sat.SetItemChecked(i + 16, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(28)
            For i As Integer = 0 To 16 - 1
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i, ChckBitOnValue(tempValUs0, i))
            Next
            tempValUs0 = CnfgExtrPrm.SRegParam(29)
            For i As Integer = 0 To 8 - 1
                ChckdLBx_Cnfg_WklySch_Sun.SetItemChecked(i + 16, ChckBitOnValue(tempValUs0, i))
            Next

            ' BitParam(2) is read a second time here. Bit 14 of this word was applied earlier to
            ' the load-dump checkbox.
            tempValUs0 = CnfgPrgPrm.BitParam(2)
            ChckBx_Cnfg_RvrsCTDir.Checked = ChckBitOnValue(tempValUs0, 1)
            ChckBx_Cnfg_SmsOnIPChng.Checked = ChckBitOnValue(tempValUs0, 2)
            ChckBx_Cnfg_EMailOnIPChng.Checked = ChckBitOnValue(tempValUs0, 3)

            ChckBx_Cnfg_GprsGtWyEnb.Checked = ChckBitOnValue(tempValUs0, 7)
            ChckBx_Cnfg_EvntEngStr.Checked = ChckBitOnValue(tempValUs0, 8)
            ChckBx_Cnfg_EvntEngStp.Checked = ChckBitOnValue(tempValUs0, 9)
            ChckBx_Cnfg_EvntGnsOnLd.Checked = ChckBitOnValue(tempValUs0, 10)
            ChckBx_Cnfg_EvntGnsOffLd.Checked = ChckBitOnValue(tempValUs0, 11)

            SetNumUpDwnValue(NumUpDwn_Cnfg_DtLogPeriod, CnfgPrgPrm.SRegParam(56))
            SetNumUpDwnValue(NumUpDwn_Cnfg_BckLghOffTmr, CnfgPrgPrm.SRegParam(57))
            SetNumUpDwnValue(NumUpDwn_Cnfg_PriorToTransfer_Tmr, CnfgPrgPrm.SRegParam(58))

            ' The stored zone is offset by 12 so that it stays non-negative. A register of 0 shows
            ' as −12, and 15 shows as +3.
            SetNumUpDwnValue(NumUpDwn_Cnfg_LclTmZn, CnfgPrgPrm.SRegParam(59) - 12)

            ' The bit position comes from ModbusMasterActiveIx rather than from a literal.
            tempValUs0 = CnfgPrgPrm.BitParam(4)
            ChckBx_Cnfg_MdbMstrAct.Checked = ChckBitOnValue(tempValUs0, ModbusMasterActiveIx)

            ' CDec keeps the fraction and selects the Decimal overload. For example, a register of
            ' 125 shows as 12.5, and 7 / 2 shows as 3.5.
            SetNumUpDwnValue(NumericUpDown4, CDec(CnfgPrgPrm.WRegParam(4)) / 10)
            SetNumUpDwnValue(NumericUpDown5, CDec(CnfgPrgPrm.WRegParam(5)) / 2)
            SetNumUpDwnValue(NumericUpDown2, CDec(CnfgPrgPrm.WRegParam(6)) / 10)

        Catch ex As Exception
            ' Exceptions from direct assignments, such as picker values or list items, land here
            ' and end the fill early.
            If (0) Then MessageBox.Show("SetPageModuleConfig() ---> : " & vbCrLf & ex.ToString, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
