' Keeps paired numeric boxes and sliders on the configuration form in step, and moves device
' configuration between Modbus register buffers and per-block parameter structures. Each
' box/slider pair copies its value to its partner only while AllEvntEnb is True, and some pairs
' apply a fixed scale or offset. GetDeviceCnfgAll unlocks the device, reads holding registers into
' MBRdRegBuf, then runs the InitSet parsers, which fill the Cnfg structures from that buffer. The
' InitGet builders go the other way: they pack a structure into MBWrRegBuf and keep a byte-sum
' checksum in ChckSumBuf. The calibration and program blocks are 128 registers each, headed by the
' &HAAAA mark and a checksum register.
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slider-to-box copy. A TrackBar raises Scroll only on user movement, not when Value is set in
    ''' code. The box's ValueChanged handler writes the same value back to the slider, so the pair
    ''' does not loop. With AllEvntEnb False, code can set either control without the partner being
    ''' overwritten.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Box-to-slider copy. CInt rounds the Decimal box value to an integer. There is no range
    ''' check, so a value outside the slider's Minimum..Maximum makes the TrackBar throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = CInt(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Also mirrors the value into NumUpDwn_Cnfg_OvrRnTmr_Fan, so two boxes show the same over-run
    ''' timer. Setting that box raises its own ValueChanged.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = CInt(NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value)
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The slider value goes to both boxes. The first assignment raises the box-to-slider handler
    ''' above, which sets the fan box as well, with the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_SNTP_RfrshRt.Value = CInt(NumUpDwn_Cnfg_SNTP_RfrshRt.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

    ''' <summary>
    ''' The slider holds the time zone shifted up by 12. For example, box -5 gives slider 7.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_LclTmZn.Value = CInt(NumUpDwn_Cnfg_LclTmZn.Value + 12)
        End If
    End Sub

    ''' <summary>
    ''' Reverses the +12 shift. For example, slider 20 gives box 8.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = CInt(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_MsgDly_J1939.Value = CInt(NumUpDwn_Cnfg_MsgDly_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = CInt(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MainsCTPrm_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_MainsCTPrm.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_MainsCTPrm.Value = CInt(NumUpDwn_Cnfg_MainsCTPrm.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MainsCTPrm_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_MainsCTPrm.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_MainsCTPrm.Value = TrckBr_Cnfg_MainsCTPrm.Value
        End If
    End Sub

    ''' <summary>
    ''' The slider holds pressure in tenths as an integer. For example, box 2.5 gives slider 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = CInt(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        If (AllEvntEnb = True) Then
            ' Integer / Integer in VB yields a Double, so slider 37 gives 3.7, stored as Decimal
            ' in the box.
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = (TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_SPNMask_J1939.Value = CInt(NumUpDwn_Cnfg_SPNMask_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FMIMask_J1939.Value = CInt(NumUpDwn_Cnfg_FMIMask_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain one-to-one copy, like the timer pairs above, for the lubricating duration.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LubricatingDuration_ValueChanged(sender As Object, e As EventArgs)
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_LubricatingDuration.Value = CInt(NumUpDwn_Cnfg_LubricatingDuration.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LubricatingDuration_Scroll(sender As Object, e As EventArgs)
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_LubricatingDuration.Value = TrckBr_Cnfg_LubricatingDuration.Value
        End If
    End Sub

    ''' <summary>
    ''' Uses the same ×10 scale as the oil pump stop pressure pair. For example, box 1.2 gives
    ''' slider 12, and slider 12 gives 12 / 10 = 1.2.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LubricatingLowOilPress_ValueChanged(sender As Object, e As EventArgs)
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_LubricatingLowOilPress.Value = CInt(NumUpDwn_Cnfg_LubricatingLowOilPress.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LubricatingLowOilPress_Scroll(sender As Object, e As EventArgs)
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_LubricatingLowOilPress.Value = (TrckBr_Cnfg_LubricatingLowOilPress.Value / 10)
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_LubricatingLowOilTime_ValueChanged(sender As Object, e As EventArgs)
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_LubricatingLowOilTime.Value = CInt(NumUpDwn_Cnfg_LubricatingLowOilTime.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LubricatingLowOilTime_Scroll(sender As Object, e As EventArgs)
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_LubricatingLowOilTime.Value = TrckBr_Cnfg_LubricatingLowOilTime.Value
        End If
    End Sub


    ''' <summary>
    ''' Returns 1 only when both the unlock and the register read return 1. Otherwise it returns the
    ''' failing call's code, or 0 if an exception is caught. It updates the status strip, progress
    ''' bar, write buttons and ReadSequenceSuccesfullyDone to match the outcome.
    ''' </summary>
    Function GetDeviceCnfgAll() As Byte
        Try
            Dim RetrnValue As Byte = 0
            Dim GlbCnfgChkSumErr As Integer = 0

            ' The device type bytes are copied before reading. On a failed read they are cleared
            ' again, so PrmTypInfo holds type info only after a good read.
            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)

            ' The read runs only if the password unlock returns 1. On unlock failure the write
            ' buttons keep whatever state they had.
            RetrnValue = UnLockDevCnfgRdPassWord()
            If (RetrnValue = 1) Then
                If isGSMOverScada = True Then
                    ' Clearing the buffer first means a short or partial read leaves zeros rather
                    ' than registers from an earlier read. A zero mark register then fails each
                    ' parser's &HAAAA check.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    ' The GSM-over-SCADA path passes MBPollTimeMin and 21 where the direct path
                    ' passes 64 and 32, to both SetMBVars and the progress bar. The first
                    ' argument, 128, is the same on both paths.
                    SetMBVars(128, MBPollTimeMin, 21)
                    SetPrgrssBrVal(True, MBPollTimeMin, 21, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' The flag stays False throughout the read. It becomes True only after every
                    ' parser below has run.
                    ReadSequenceSuccesfullyDone = False
                    RetrnValue = Glb_ReadHoldingRegister()
                Else
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, 64, 32)
                    SetPrgrssBrVal(True, 64, 32, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    RetrnValue = Glb_ReadHoldingRegister()
                End If


                If (RetrnValue = 1) Then
                    ' Each parser reads its block from MBRdRegBuf. The shown parsers return 1 on
                    ' success and 0 on a bad mark or exception. A failing parser does not stop the
                    ' later ones and does not change this function's return value.
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgPrgPrm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgElcPrm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgEngPrm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgExtrPrm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgIOPrm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgSnd01Prm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgSnd23Prm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgSnd45Prm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgSnd67Prm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgCommPrm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgSynPrm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgInStr1Prm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgInStr2Prm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgInStr3Prm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgInStr4Prm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitSetCnfgSnmpPrm()
                    GlbCnfgChkSumErr = GlbCnfgChkSumErr + InitGSMPinNumber()

                    ' Writing to the device or a file is enabled only after a successful read, so
                    ' writes start from loaded values.
                    Btn_WrToDev.Enabled = True
                    Btn_WrToFile.Enabled = True

                    TlStrp_ReadState.Text = languageDict("ReadDone")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = True

                Else
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False

                    ' Cleared so a failed read leaves no device type behind for later writes.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If
            Else
                ' The password failed, so no registers were read and RetrnValue keeps the unlock's
                ' code.
                SetPrgrssBrVal(False, 64, 32, 1, 0)

                TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If

            Return RetrnValue

        Catch ex As Exception
            ' The condition 1 = 0 is always False, so the message box never shows. The failure
            ' appears only in the status strip and the 0 return.
            If 1 = 0 Then MsgBox("GetDeviceCnfgAll() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)

            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Parses the 128-register calibration block from MBRdRegBuf. Register 0 holds the mark and
    ''' register 1 the checksum. Registers 2–17 hold 8 two-register values, 18–119 hold 102 single
    ''' registers, and 120–127 hold 8 bit-parameter registers.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte
        Try
            Dim CntInc As Integer
            Dim BlockStrtRegIndx As Integer
            Dim RetrnValue As Byte = 0

            BlockStrtRegIndx = 0
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(BlockStrtRegIndx + 0)
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(BlockStrtRegIndx + 1)
            ' On a wrong mark it returns 0 with only the mark and checksum fields updated.
            ' DRegParam, SRegParam and BitParam keep their earlier contents.
            If (CnfgCalibPrm.BlockInitMark <> &HAAAA) Then Return RetrnValue

            ' High word first. For example, registers &H0001 and &H0002 give 1 × 65536 + 2 =
            ' 65538.
            For CntInc = 0 To 7
                CnfgCalibPrm.DRegParam(CntInc) = (MBRdRegBuf(BlockStrtRegIndx + 2 + CntInc * 2) * 65536UI) + _
                                                  MBRdRegBuf(BlockStrtRegIndx + 3 + CntInc * 2)
            Next

            For CntInc = 0 To 102 - 1
                CnfgCalibPrm.SRegParam(CntInc) = MBRdRegBuf(BlockStrtRegIndx + 18 + CntInc)
            Next

            For CntInc = 0 To 8 - 1
                CnfgCalibPrm.BitParam(CntInc) = MBRdRegBuf(BlockStrtRegIndx + 120 + CntInc)
            Next
            RetrnValue = 1
            Return RetrnValue
        Catch ex As Exception
            If 1 = 0 Then MsgBox("InitSetCnfgCalibPrm()  : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inverse of InitSetCnfgCalibPrm. It writes the same layout into MBWrRegBuf and saves the
    ''' block checksum in ChckSumBuf(0).
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte
        Try
            Dim CntInc As Integer
            Dim BlockStrtRegIndx As Integer
            Dim ByteSumChckTmp As UShort
            Dim RetrnValue As Byte = 0

            BlockStrtRegIndx = 0
            MBWrRegBuf(BlockStrtRegIndx + 0) = CnfgCalibPrm.BlockInitMark
            ' Register 1 is written as 0. The computed checksum is kept in ChckSumBuf rather than
            ' placed in the buffer here.
            MBWrRegBuf(BlockStrtRegIndx + 1) = 0
            If (CnfgCalibPrm.BlockInitMark <> &HAAAA) Then Return RetrnValue

            For CntInc = 0 To 7
                ' Splits each 32-bit value back into high and low registers. For example, 65538
                ' gives &H0001 then &H0002.
                MBWrRegBuf(BlockStrtRegIndx + 2 + CntInc * 2) = ((CnfgCalibPrm.DRegParam(CntInc) >> 16) And &HFFFFUI)
                MBWrRegBuf(BlockStrtRegIndx + 3 + CntInc * 2) = (CnfgCalibPrm.DRegParam(CntInc) And &HFFFFUI)
            Next

            For CntInc = 0 To 102 - 1
                MBWrRegBuf(BlockStrtRegIndx + 18 + CntInc) = CnfgCalibPrm.SRegParam(CntInc)
            Next

            For CntInc = 0 To 8 - 1
                MBWrRegBuf(BlockStrtRegIndx + 120 + CntInc) = CnfgCalibPrm.BitParam(CntInc)
            Next

            ' Sums the low and high bytes of registers 2–127. For example, &H1234 adds &H12 + &H34
            ' = 70. The maximum is 126 × 510 = 64260, which fits in a UShort, so the sum never
            ' wraps.
            ByteSumChckTmp = 0
            For CntInc = 2 To (128 - 1)
                ByteSumChckTmp = (ByteSumChckTmp + (MBWrRegBuf(BlockStrtRegIndx + CntInc) And &HFF) + (MBWrRegBuf(BlockStrtRegIndx + CntInc) >> 8))
            Next
            ChckSumBuf(0) = ByteSumChckTmp

            RetrnValue = 1
            Return RetrnValue
        Catch ex As Exception
            If 1 = 0 Then MsgBox("InitGetCnfgCalibPrm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Parses the 128-register program block. It holds 3 two-register values, 10 word registers, 60
    ''' single registers, two server byte arrays, two SNTP byte arrays and 8 bit-parameter
    ''' registers. Each byte-array pair shares 21 registers.
    ''' </summary>
    Private Function InitSetCnfgPrgPrm() As Byte
        Try
            Dim CntInc As Integer
            Dim BlockStrtRegIndx As Integer
            Dim RetrnValue As Byte = 0

            BlockStrtRegIndx = 0
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(BlockStrtRegIndx + 0)
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(BlockStrtRegIndx + 1)
            If (CnfgPrgPrm.BlockInitMark <> &HAAAA) Then Return RetrnValue

            ' The 3 double-register values occupy registers 2–7, high word first, followed by the
            ' word registers at 8–17.
            For CntInc = 0 To 3 - 1
                CnfgPrgPrm.DRegParam(CntInc) = (MBRdRegBuf(BlockStrtRegIndx + 2 + CntInc * 2) * 65536UI) + _
                                                MBRdRegBuf(BlockStrtRegIndx + 3 + CntInc * 2)
            Next

            For CntInc = 0 To 10 - 1
                CnfgPrgPrm.WRegParam(CntInc) = MBRdRegBuf(BlockStrtRegIndx + 8 + CntInc)
            Next

            For CntInc = 0 To 60 - 1
                CnfgPrgPrm.SRegParam(CntInc) = MBRdRegBuf(BlockStrtRegIndx + 18 + CntInc)
            Next

            ' Registers 78–98 hold 42 bytes, low byte first in each register. Bytes 0–20 are
            ' RbwSrvrAddr1(0..20), and bytes 21–41 are RbwSrvrAddr2(0..20). That is why
            ' RbwSrvrAddr2 indexes run one higher than the loop counter pairs.
            For CntInc = 0 To 10 - 1
                CnfgPrgPrm.RbwSrvrAddr1(CntInc * 2) = (MBRdRegBuf(BlockStrtRegIndx + 78 + CntInc) And &HFFUS)
                CnfgPrgPrm.RbwSrvrAddr1((CntInc * 2) + 1) = ((MBRdRegBuf(BlockStrtRegIndx + 78 + CntInc) >> 8) And &HFFUS)
                CnfgPrgPrm.RbwSrvrAddr2((CntInc * 2) + 1) = (MBRdRegBuf(BlockStrtRegIndx + 89 + CntInc) And &HFFUS)
                CnfgPrgPrm.RbwSrvrAddr2((CntInc * 2) + 2) = ((MBRdRegBuf(BlockStrtRegIndx + 89 + CntInc) >> 8) And &HFFUS)
            Next
            ' Register 88 straddles the two arrays. Its low byte is the last byte of the first
            ' array, and its high byte is the first byte of the second.
            CnfgPrgPrm.RbwSrvrAddr1(21 - 1) = (MBRdRegBuf(BlockStrtRegIndx + 88) And &HFFUS)
            CnfgPrgPrm.RbwSrvrAddr2((1 - 1) + 0) = ((MBRdRegBuf(BlockStrtRegIndx + 88) >> 8) And &HFFUS)

            ' Same split for the SNTP arrays in registers 99–119. Register 109 straddles them in
            ' the same way.
            For CntInc = 0 To 10 - 1
                CnfgPrgPrm.SNTPAddr1(CntInc * 2) = (MBRdRegBuf(BlockStrtRegIndx + 99 + CntInc) And &HFFUS)
                CnfgPrgPrm.SNTPAddr1((CntInc * 2) + 1) = ((MBRdRegBuf(BlockStrtRegIndx + 99 + CntInc) >> 8) And &HFFUS)
                CnfgPrgPrm.SNTPAddr2((CntInc * 2) + 1) = (MBRdRegBuf(BlockStrtRegIndx + 110 + CntInc) And &HFFUS)
                CnfgPrgPrm.SNTPAddr2((CntInc * 2) + 2) = ((MBRdRegBuf(BlockStrtRegIndx + 110 + CntInc) >> 8) And &HFFUS)
            Next
            CnfgPrgPrm.SNTPAddr1(21 - 1) = (MBRdRegBuf(BlockStrtRegIndx + 109) And &HFFUS)
            CnfgPrgPrm.SNTPAddr2((1 - 1) + 0) = ((MBRdRegBuf(BlockStrtRegIndx + 109) >> 8) And &HFFUS)

            For CntInc = 0 To 8 - 1
                CnfgPrgPrm.BitParam(CntInc) = MBRdRegBuf(BlockStrtRegIndx + 120 + CntInc)
            Next
            RetrnValue = 1
            Return RetrnValue
        Catch ex As Exception
            If 1 = 0 Then MsgBox("InitSetCnfgPrgPrm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inverse of InitGetCnfgPrgPrm's parse. It packs CnfgPrgPrm into MBWrRegBuf with the same
    ''' layout and keeps the checksum in ChckSumBuf(1).
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte
        Try
            Dim CntInc As Integer
            Dim BlockStrtRegIndx As Integer
            Dim ByteSumChckTmp As UShort
            Dim RetrnValue As Byte = 0

            BlockStrtRegIndx = 0
            MBWrRegBuf(BlockStrtRegIndx + 0) = CnfgPrgPrm.BlockInitMark
            MBWrRegBuf(BlockStrtRegIndx + 1) = 0
            ' A wrong mark returns 0 after writing only registers 0 and 1, leaving ChckSumBuf(1)
            ' unchanged.
            If (CnfgPrgPrm.BlockInitMark <> &HAAAA) Then Return RetrnValue

            For CntInc = 0 To 3 - 1
                MBWrRegBuf(BlockStrtRegIndx + 2 + CntInc * 2) = ((CnfgPrgPrm.DRegParam(CntInc) >> 16) And &HFFFFUI)
                MBWrRegBuf(BlockStrtRegIndx + 3 + CntInc * 2) = (CnfgPrgPrm.DRegParam(CntInc) And &HFFFFUI)
            Next

            For CntInc = 0 To 10 - 1
                MBWrRegBuf(BlockStrtRegIndx + 8 + CntInc) = CnfgPrgPrm.WRegParam(CntInc)
            Next

            For CntInc = 0 To 60 - 1
                MBWrRegBuf(BlockStrtRegIndx + 18 + CntInc) = CnfgPrgPrm.SRegParam(CntInc)
            Next

            For CntInc = 0 To 10 - 1
                ' The register first gets the low byte, then += adds the next byte shifted into
                ' bits 8–15. The masks keep the two bytes apart, so the sum equals combining them.
                ' For example, bytes &H41 and &H42 give &H4241.
                MBWrRegBuf(BlockStrtRegIndx + 78 + CntInc) = (CnfgPrgPrm.RbwSrvrAddr1(CntInc * 2) And &HFFUS)
                MBWrRegBuf(BlockStrtRegIndx + 78 + CntInc) += ((CUShort(CnfgPrgPrm.RbwSrvrAddr1((CntInc * 2) + 1)) << 8) And &HFF00US)

                MBWrRegBuf(BlockStrtRegIndx + 89 + CntInc) = (CnfgPrgPrm.RbwSrvrAddr2((CntInc * 2) + 1) And &HFFUS)
                MBWrRegBuf(BlockStrtRegIndx + 89 + CntInc) += ((CUShort(CnfgPrgPrm.RbwSrvrAddr2((CntInc * 2) + 2)) << 8) And &HFF00US)
            Next
            ' Rebuilds the straddling register 88 from the last byte of the first array and the
            ' first byte of the second.
            MBWrRegBuf(BlockStrtRegIndx + 88) = (CnfgPrgPrm.RbwSrvrAddr1(20) And &HFFUS)
            MBWrRegBuf(BlockStrtRegIndx + 88) += ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00US)

            For CntInc = 0 To 10 - 1
                MBWrRegBuf(BlockStrtRegIndx + 99 + CntInc) = (CnfgPrgPrm.SNTPAddr1(CntInc * 2) And &HFFUS)
                MBWrRegBuf(BlockStrtRegIndx + 99 + CntInc) += ((CUShort(CnfgPrgPrm.SNTPAddr1((CntInc * 2) + 1)) << 8) And &HFF00US)

                MBWrRegBuf(BlockStrtRegIndx + 110 + CntInc) = (CnfgPrgPrm.SNTPAddr2((CntInc * 2) + 1) And &HFFUS)
                MBWrRegBuf(BlockStrtRegIndx + 110 + CntInc) += ((CUShort(CnfgPrgPrm.SNTPAddr2((CntInc * 2) + 2)) << 8) And &HFF00US)
            Next
            ' Rebuilds the straddling SNTP register 109 the same way.
            MBWrRegBuf(BlockStrtRegIndx + 109) = (CnfgPrgPrm.SNTPAddr1(20) And &HFFUS)
            MBWrRegBuf(BlockStrtRegIndx + 109) += ((CUShort(CnfgPrgPrm.SNTPAddr2(0)) << 8) And &HFF00US)

            For CntInc = 0 To 8 - 1
                MBWrRegBuf(BlockStrtRegIndx + 120 + CntInc) = CnfgPrgPrm.BitParam(CntInc)
            Next

            ' Same byte-sum over registers 2–127 as the calibration block. The result goes to
            ' ChckSumBuf index 1, so each block keeps its own slot.
            ByteSumChckTmp = 0
            For CntInc = 2 To (128 - 1)
                ByteSumChckTmp = (ByteSumChckTmp + (MBWrRegBuf(BlockStrtRegIndx + CntInc) And &HFF) + (MBWrRegBuf(BlockStrtRegIndx + CntInc) >> 8))
            Next
            ChckSumBuf(1) = ByteSumChckTmp

            RetrnValue = 1
            Return RetrnValue
        Catch ex As Exception
            If 1 = 0 Then MsgBox("InitGetCnfgPrgPrm() : --->" + ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function


End Class
End Namespace
