' Keeps each configuration spin box in step with its track bar, reads the device's full
' configuration into MBRdRegBuf, and converts 128-register blocks of that buffer to and from the
' parameter structures. Every sync handler acts only while MBVariable.AllEvntEnb is true.
' GetDeviceCnfgAll unlocks the device, runs the holding-register read and then calls the InitSet*
' parsers in a fixed order. Each parser reads its own block offset (0, 128, 256 …), and a block
' whose first register is not &HAAAA is left unparsed. The InitGet* functions do the reverse into
' MBWrRegBuf and store a byte-sum checksum in a fixed ChckSumBuf slot.
Imports System.Windows.Forms.DataVisualization.Charting
Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region "Tracking Bar / Set Configuration Parameters on GUI"

#Region "Engine Identification"

    ''' <summary>
    ''' Copies the slider position into the spin box. In this file only the slider-to-spin-box
    ''' direction is handled for this pair.
    ''' </summary>
    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

#End Region

#Region "External Feautures"
    ''' <summary>
    ''' Mirrors the value into two controls: the track bar and a second spin box,
    ''' NumUpDwn_Cnfg_OvrRnTmr_Fan. Setting a TrackBar's Value from code does not raise Scroll, so
    ''' this does not loop back into the handler below. A value outside the track bar's
    ''' Minimum/Maximum makes WinForms throw.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = System.Convert.ToInt32(NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value)
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' The slider is the other entry point for the same value. It writes both spin boxes so that
    ''' they stay equal to the slider.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub
#End Region

#Region "Ethernet Configuration"
    ''' <summary>
    ''' The track bar cannot show negative offsets, so it is shifted by +12. A spin-box value of -12
    ''' maps to slider 0, and +3 maps to slider 15.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_LclTmZn.Value = System.Convert.ToInt32(NumUpDwn_Cnfg_LclTmZn.Value + 12)
        End If
    End Sub
    ''' <summary>
    ''' Undoes the +12 shift. Slider 15 gives back a spin-box value of 3, and slider 0 gives -12.
    ''' </summary>
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
        End If
    End Sub
#End Region

#Region "Start Request Parameters"
    ''' <summary>
    ''' Plain one-to-one pairing. Convert.ToInt32 on the Decimal rounds half to even, so a
    ''' fractional spin value would land on the nearest integer tick.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = System.Convert.ToInt32(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub
#End Region

#Region "J1939"
    ''' <summary>
    ''' One-to-one pairing between the spin box and the track bar, using the same pattern as the
    ''' other integer-valued pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_MsgDly_J1939.Value = System.Convert.ToInt32(NumUpDwn_Cnfg_MsgDly_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = System.Convert.ToInt32(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

#Region "Start / Stop Conditions"
    ''' <summary>
    ''' The spin box holds one decimal place, and the track bar holds tenths as integers. For
    ''' example, 2.5 becomes slider 25.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = System.Convert.ToInt32(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
        End If
    End Sub
    ''' <summary>
    ''' The slider holds tenths, so it is divided by 10 going back. The "/" operator gives a
    ''' fractional result, so slider 25 becomes 2.5 rather than being truncated.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10
        End If
    End Sub
#End Region


    ''' <summary>
    ''' One-to-one pairing with no scaling, like the message-delay and speed pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_SPNMask_J1939.Value = System.Convert.ToInt32(NumUpDwn_Cnfg_SPNMask_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_FMIMask_J1939.Value = System.Convert.ToInt32(NumUpDwn_Cnfg_FMIMask_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If MBVariable.AllEvntEnb Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

#End Region

#End Region

#Region "Get-All Device Configs"

    ''' <summary>
    ''' Returns 1 only when the unlock and the register read both return 1. Otherwise it returns the
    ''' failing call's code, or 0 after an exception. The device type info is copied into PrmTypInfo
    ''' before reading, and it is cleared again on a read failure or an exception. The parsers then
    ''' run in block order. Each returns 1 or 0 into WrBufIx, and the sequence finishes and enables
    ''' the write buttons whatever the individual parser results are.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte
        Try
            Dim RetByte As Byte = 0
            Dim WrBufIx As Integer = 0
            MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0)
            MBVariable.PrmTypInfo(1) = MBVariable.DevTypInfo(1)
            MBVariable.PrmTypInfo(2) = MBVariable.DevTypInfo(2)
            ' Everything below depends on this returning 1. Any other value skips the read and is
            ' returned unchanged to the caller.
            RetByte = UnLockDevCnfgRdPassWord()
            If RetByte = 1 Then
                ' The two paths differ only in the read parameters handed to SetMBVars and the
                ' progress bar. The GSM/SCADA path uses MBPollTimeMin and HarmChnIxMax, and the
                ' other path uses the fixed 64 and 30.
                If isGSMOverScada Then
                    ' Zeroing the receive buffer first means a block the read did not fill has 0
                    ' in its marker register. That fails the &HAAAA test in its parser, so stale
                    ' data from an earlier read cannot be parsed.
                    Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                    MBVariable.SetMBVars(&H80, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    TlStrp_ReadState.Text = MainControlModule.languageDict("ReadStarted")
                    ' The flag is cleared before the read starts, so it reads True only after the
                    ' parsing branch below has completed.
                    ReadSequenceSuccesfullyDone = False
                    RetByte = MBVariable.Glb_ReadHoldingRegister()
                Else
                    Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                    MBVariable.SetMBVars(&H80, 64, 30)
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = MainControlModule.languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    RetByte = MBVariable.Glb_ReadHoldingRegister()
                End If
                ' Parsers must run in this order only as far as each one reads its own fixed
                ' offset of MBRdRegBuf. None of them depends on another's output.
                If RetByte = 1 Then
                    WrBufIx = WrBufIx + InitSetCnfgPrgPrm()
                    WrBufIx = WrBufIx + InitSetCnfgElcPrm()
                    WrBufIx = WrBufIx + InitSetCnfgEngPrm()
                    WrBufIx = WrBufIx + InitSetCnfgExtrPrm()
                    WrBufIx = WrBufIx + InitSetCnfgIOPrm()
                    WrBufIx = WrBufIx + InitSetCnfgSnd01Prm()
                    WrBufIx = WrBufIx + InitSetCnfgSnd23Prm()
                    WrBufIx = WrBufIx + InitSetCnfgSnd45Prm()
                    WrBufIx = WrBufIx + InitSetCnfgSnd67Prm()
                    WrBufIx = WrBufIx + InitSetCnfgCommPrm()
                    WrBufIx = WrBufIx + InitSetCnfgSynPrm()
                    WrBufIx = WrBufIx + InitSetCnfgInStr1Prm()
                    WrBufIx = WrBufIx + InitSetCnfgInStr2Prm()
                    WrBufIx = WrBufIx + InitSetCnfgInStr3Prm()
                    WrBufIx = WrBufIx + InitSetCnfgInStr4Prm()
                    WrBufIx = WrBufIx + InitGSMPinNumber()
                    Btn_WrToDev.Enabled = True
                    Btn_WrToFile.Enabled = True
                    TlStrp_ReadState.Text = MainControlModule.languageDict("ReadDone")
                    SetPrgrssBrVal(False, &H40, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = True
                Else
                    ' A failed read disables both write paths and clears PrmTypInfo. This prevents
                    ' a stale or partial configuration from being written to the device or to a
                    ' file.
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    TlStrp_ReadState.Text = MainControlModule.languageDict("ReadFail")
                    SetPrgrssBrVal(False, &H40, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If
            Else
                ' Password rejection resets the progress bar and status but leaves the buttons and
                ' PrmTypInfo as they were.
                SetPrgrssBrVal(False, &H40, 32, 1, 0)
                TlStrp_ReadState.Text = MainControlModule.languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If
            GetDeviceCnfgAll = RetByte
        Catch ex As Exception
            Btn_WrToDev.Enabled = False
            Btn_WrToFile.Enabled = False
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            SetPrgrssBrVal(False, &H40, 32, 1, 0)
            TlStrp_ReadState.Text = MainControlModule.languageDict("ReadFail")
            GetDeviceCnfgAll = 0
        End Try
    End Function
#End Region

#Region "Calibration Functions"
    ''' <summary>
    ''' Register layout of the block at offset 0: register 0 is the &amp;HAAAA marker, and register
    ''' 1 is the checksum. Registers 2–17 hold eight 32-bit values, high word first. Registers
    ''' 18–119 hold 102 single-register values, and registers 120–127 hold eight bit-parameter
    ''' words. Returns 1 on a full parse, 0 when the marker is missing or an exception occurs.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte
        Try
            Dim wrkingbyte As Byte = 0
            Dim BufIx As Integer
            Dim wrkcounter As Integer
            BufIx = 0
            CnfgCalibPrm.BlockInitMark = (MBRdRegBuf(BufIx + 0))
            CnfgCalibPrm.BlockChckSum = (MBRdRegBuf(BufIx + 1))
            ' Without the marker, only the marker and checksum fields have been updated. The rest
            ' of the structure keeps its previous contents.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then
                InitSetCnfgCalibPrm = wrkingbyte
                Exit Function
            End If
            For wrkcounter = 0 To 7 Step 1
                ' Multiplying by a UInt32 65536 widens the arithmetic to 32 bits before the high
                ' word is shifted up. Registers 2 = &H0001 and 3 = &H0002 give &H00010002 = 65538.
                CnfgCalibPrm.DRegParam(wrkcounter) = ((MBRdRegBuf(BufIx + (wrkcounter * 2) + 2) * CType(65536, UInt32)) + (MBRdRegBuf(BufIx + (wrkcounter * 2) + 3)))
            Next
            For wrkcounter = 0 To 101 Step 1
                CnfgCalibPrm.SRegParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 18))
            Next
            For wrkcounter = 0 To 7 Step 1
                CnfgCalibPrm.BitParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 120))
            Next
            wrkingbyte = 1
            InitSetCnfgCalibPrm = wrkingbyte
            Exit Function
        Catch ex As Exception
            InitSetCnfgCalibPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Inverse of InitSetCnfgCalibPrm. It fills registers 0–127 of MBWrRegBuf from CnfgCalibPrm,
    ''' writing the checksum register as 0, and computes the block checksum separately. Returns 1 on
    ''' success. If the marker is not &amp;HAAAA, only registers 0 and 1 are written and it returns
    ''' 0.
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte
        Try
            Dim IncChckSum As UInt16
            Dim wrkingbyte As Byte = 0
            Dim BufIx As Integer
            Dim wrkcounter As Integer
            BufIx = 0
            MBWrRegBuf(BufIx + 0) = CnfgCalibPrm.BlockInitMark
            MBWrRegBuf(BufIx + 1) = 0
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then
                InitGetCnfgCalibPrm = wrkingbyte
                Exit Function
            End If
            For wrkcounter = 0 To 7 Step 1
                ' Splits each 32-bit value back into two registers, high word first. For example,
                ' 65538 (&H00010002) becomes &H0001 then &H0002, matching the read layout.
                MBWrRegBuf(BufIx + (wrkcounter * 2) + 2) = CType(((CnfgCalibPrm.DRegParam(wrkcounter) >> 16) And &HFFFF), UInt16)
                MBWrRegBuf(BufIx + (wrkcounter * 2) + 3) = CType(((CnfgCalibPrm.DRegParam(wrkcounter) >> 0) And &HFFFF), UInt16)
            Next
            For wrkcounter = 0 To 101 Step 1
                MBWrRegBuf(BufIx + 18 + wrkcounter) = CnfgCalibPrm.SRegParam(wrkcounter)
            Next
            For wrkcounter = 0 To 7 Step 1
                MBWrRegBuf(BufIx + wrkcounter + 120) = CnfgCalibPrm.BitParam(wrkcounter)
            Next
            ' The checksum adds the low and high byte of every register from 2 through 127. A
            ' register holding &H1234 adds &H34 + &H12 = &H46. The maximum is 126 × 2 × 255 =
            ' 64260, which fits in a UInt16, so the additions cannot overflow.
            IncChckSum = &H0
            For wrkcounter = 2 To 127 Step 1
                IncChckSum += CType((MBWrRegBuf(BufIx + wrkcounter)), UInt16) And &HFF
                IncChckSum += CType(((MBWrRegBuf(BufIx + wrkcounter)) >> 8), UInt16)
            Next
            ' The sum is kept in ChckSumBuf slot 0, not in register 1. Slot 1 is used by the
            ' program block and slot 2 by the electrical block.
            ChckSumBuf(0) = IncChckSum
            wrkingbyte = 1
            InitGetCnfgCalibPrm = wrkingbyte
            Exit Function
        Catch ex As Exception
            InitGetCnfgCalibPrm = 0
        End Try
    End Function
#End Region

#Region "Program Specific Parameters"
    ''' <summary>
    ''' Parses the block at offset 0 in a different layout from the calibration parser. Registers
    ''' 2–7 hold three 32-bit values, high word first. Registers 8–17 hold ten word values, and
    ''' registers 18–77 hold sixty single values. Registers 78–98 pack two 21-byte arrays, and
    ''' registers 120–127 hold the bit words. Registers 99–119 are not read. Returns 1 on success,
    ''' and 0 on a missing marker or an exception.
    ''' </summary>
    Private Function InitSetCnfgPrgPrm() As Byte
        Try

            Dim wrkingbyte As Byte = 0
            Dim BufIx As Integer
            Dim wrkcounter As Integer

            BufIx = 0
            CnfgPrgPrm.BlockInitMark = (MBRdRegBuf(BufIx + 0))
            CnfgPrgPrm.BlockChckSum = (MBRdRegBuf(BufIx + 1))
            If (CnfgPrgPrm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgPrgPrm = wrkingbyte
                Exit Function
            End If

            For wrkcounter = 0 To 2 Step 1
                CnfgPrgPrm.DRegParam(wrkcounter) = ((MBRdRegBuf(BufIx + (wrkcounter * 2) + 2) * CType(65536, UInt32)) + (MBRdRegBuf(BufIx + (wrkcounter * 2) + 3)))
            Next

            For wrkcounter = 0 To 9 Step 1
                CnfgPrgPrm.WRegParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 8))
            Next

            For wrkcounter = 0 To 59 Step 1
                CnfgPrgPrm.SRegParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 18))
            Next

            ' Each register holds two bytes, low byte first. Register 78 = &H4241 gives
            ' RbwSrvrAddr1(0) = &H41 and RbwSrvrAddr1(1) = &H42. Registers 78–87 fill bytes 0–19
            ' of the first array. Registers 89–98 fill bytes 1–20 of the second array.
            For wrkcounter = 0 To 9 Step 1
                CnfgPrgPrm.RbwSrvrAddr1(wrkcounter * 2) = (MBRdRegBuf(BufIx + wrkcounter + 78)) And &HFF
                CnfgPrgPrm.RbwSrvrAddr1((wrkcounter * 2) + 1) = ((MBRdRegBuf(BufIx + wrkcounter + 78)) >> 8) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2((wrkcounter * 2) + 1) = (MBRdRegBuf(BufIx + wrkcounter + 89)) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2((wrkcounter * 2) + 2) = ((MBRdRegBuf(BufIx + wrkcounter + 89)) >> 8) And &HFF
            Next
            ' Register 88 straddles the two arrays. Its low byte is the first array's byte 20, and
            ' its high byte is the second array's byte 0. That gives 42 bytes in 21 registers.
            CnfgPrgPrm.RbwSrvrAddr1(20) = (MBRdRegBuf(BufIx + 88)) And &HFF
            CnfgPrgPrm.RbwSrvrAddr2(0) = ((MBRdRegBuf(BufIx + 88)) >> 8) And &HFF

            For wrkcounter = 0 To 7 Step 1
                CnfgPrgPrm.BitParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 120))
            Next
            wrkingbyte = 1
            InitSetCnfgPrgPrm = wrkingbyte
            Exit Function
        Catch ex As Exception
            InitSetCnfgPrgPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Inverse of InitSetCnfgPrgPrm, packing CnfgPrgPrm into MBWrRegBuf registers 0–127 and storing
    ''' the byte-sum checksum in ChckSumBuf(1). Registers 99–119 are not written here. They keep
    ''' whatever MBWrRegBuf already held, and they are still included in the checksum.
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte
        Try
            Dim IncChckSum As UInt16
            Dim wrkingbyte As Byte = 0
            Dim BufIx As Integer
            Dim wrkcounter As Integer

            BufIx = 0
            MBWrRegBuf(BufIx + 0) = CnfgPrgPrm.BlockInitMark
            MBWrRegBuf(BufIx + 1) = 0
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then
                InitGetCnfgPrgPrm = wrkingbyte
                Exit Function
            End If

            For wrkcounter = 0 To 2 Step 1
                MBWrRegBuf(BufIx + (wrkcounter * 2) + 2) = CType(((CnfgPrgPrm.DRegParam(wrkcounter) >> 16) And &HFFFF), UInt16)
                MBWrRegBuf(BufIx + (wrkcounter * 2) + 3) = CType(((CnfgPrgPrm.DRegParam(wrkcounter) >> 0) And &HFFFF), UInt16)
            Next

            For wrkcounter = 0 To 9 Step 1
                MBWrRegBuf(BufIx + wrkcounter + 8) = CnfgPrgPrm.WRegParam(wrkcounter)
            Next
            For wrkcounter = 0 To 59 Step 1
                MBWrRegBuf(BufIx + wrkcounter + 18) = CnfgPrgPrm.SRegParam(wrkcounter)
            Next

            For wrkcounter = 0 To 9 Step 1
                ' The low byte is assigned first, then the high byte is added with +=. The low
                ' part is masked to &HFF and the high part to &HFF00, so the addition never
                ' carries. Bytes &H41 and &H42 give &H4241.
                MBWrRegBuf(BufIx + wrkcounter + 78) = CType(CnfgPrgPrm.RbwSrvrAddr1(wrkcounter * 2) And &HFF, UInt16)
                MBWrRegBuf(BufIx + wrkcounter + 78) += CType(((CType(CnfgPrgPrm.RbwSrvrAddr1((wrkcounter * 2) + 1), UInt16) << 8) And &HFF00), UInt16)
                MBWrRegBuf(BufIx + wrkcounter + 89) = CType((CnfgPrgPrm.RbwSrvrAddr2((wrkcounter * 2) + 1) And &HFF), UInt16)
                MBWrRegBuf(BufIx + wrkcounter + 89) += CType(((CType(CnfgPrgPrm.RbwSrvrAddr2((wrkcounter * 2) + 2), UInt16) << 8) And &HFF00), UInt16)
            Next


            ' Rebuilds the shared register 88 from the first array's byte 20 (low byte) and the
            ' second array's byte 0 (high byte), mirroring the parser.
            MBWrRegBuf(BufIx + 88) = CType(CnfgPrgPrm.RbwSrvrAddr1(20) And &HFF, UInt16)
            MBWrRegBuf(BufIx + 88) += CType(((CType(CnfgPrgPrm.RbwSrvrAddr2(0), UInt16) << 8) And &HFF00), UInt16)

            For wrkcounter = 0 To 7 Step 1
                MBWrRegBuf(BufIx + wrkcounter + 120) = CnfgPrgPrm.BitParam(wrkcounter)
            Next
            IncChckSum = &H0
            ' Uses the same byte-sum rule over registers 2–127 as the calibration block, with the
            ' same 64260 upper bound.
            For wrkcounter = 2 To 127 Step 1
                IncChckSum += CType((MBWrRegBuf(BufIx + wrkcounter)), UInt16) And &HFF
                IncChckSum += CType(((MBWrRegBuf(BufIx + wrkcounter)) >> 8), UInt16)
            Next
            ChckSumBuf(1) = IncChckSum
            wrkingbyte = 1
            InitGetCnfgPrgPrm = wrkingbyte
            Exit Function
        Catch ex As Exception
            InitGetCnfgPrgPrm = 0
        End Try
    End Function
#End Region

#Region "Electrical Parameters"
    ''' <summary>
    ''' Parses the block at offset 128. Unlike the program block, registers 2–17 are sixteen
    ''' single-register values with no 32-bit pairing. Registers 18–77 hold sixty single values, and
    ''' registers 120–127 hold the bit words. Registers 78–119 pack four 21-byte arrays in the same
    ''' low-byte-first, shared-register scheme.
    ''' </summary>
    Private Function InitSetCnfgElcPrm() As Byte
        Try
            Dim wrkingbyte As Byte = 0
            Dim BufIx As Integer
            Dim wrkcounter As Integer
            BufIx = 128
            CnfgElcPrm.BlockInitMark = (MBRdRegBuf(BufIx + 0))
            CnfgElcPrm.BlockChckSum = (MBRdRegBuf(BufIx + 1))
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then
                InitSetCnfgElcPrm = wrkingbyte
                Exit Function
            End If
            For wrkcounter = 0 To 15 Step 1
                CnfgElcPrm.DRegParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 2))
            Next
            For wrkcounter = 0 To 59 Step 1
                CnfgElcPrm.SRegParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 18))
            Next
            ' Relative registers 78–87 fill ServerName1 bytes 0–19, and 89–98 fill ServerName2
            ' bytes 1–20. Registers 99–108 fill AccntName bytes 0–19, and 110–119 fill Pswrd bytes
            ' 1–20.
            For wrkcounter = 0 To 9 Step 1
                CnfgElcPrm.EMailServerName1(wrkcounter * 2) = (MBRdRegBuf(BufIx + wrkcounter + 78)) And &HFF
                CnfgElcPrm.EMailServerName1((wrkcounter * 2) + 1) = ((MBRdRegBuf(BufIx + wrkcounter + 78)) >> 8) And &HFF
                CnfgElcPrm.EMailServerName2((wrkcounter * 2) + 1) = (MBRdRegBuf(BufIx + wrkcounter + 89)) And &HFF
                CnfgElcPrm.EMailServerName2((wrkcounter * 2) + 2) = ((MBRdRegBuf(BufIx + wrkcounter + 89)) >> 8) And &HFF
                CnfgElcPrm.EMailAccntName(wrkcounter * 2) = (MBRdRegBuf(BufIx + wrkcounter + 99)) And &HFF
                CnfgElcPrm.EMailAccntName((wrkcounter * 2) + 1) = ((MBRdRegBuf(BufIx + wrkcounter + 99)) >> 8) And &HFF
                CnfgElcPrm.EMailPswrd((wrkcounter * 2) + 1) = (MBRdRegBuf(BufIx + wrkcounter + 110)) And &HFF
                CnfgElcPrm.EMailPswrd((wrkcounter * 2) + 2) = ((MBRdRegBuf(BufIx + wrkcounter + 110)) >> 8) And &HFF
            Next
            ' Relative registers 88 and 109 are the shared registers. Each has a low byte that
            ' ends the first array of a pair and a high byte that starts the second array.
            CnfgElcPrm.EMailServerName1(20) = (MBRdRegBuf(BufIx + 88)) And &HFF
            CnfgElcPrm.EMailServerName2(0) = ((MBRdRegBuf(BufIx + 88)) >> 8) And &HFF
            CnfgElcPrm.EMailAccntName(20) = (MBRdRegBuf(BufIx + 109)) And &HFF
            CnfgElcPrm.EMailPswrd(0) = ((MBRdRegBuf(BufIx + 109)) >> 8) And &HFF
            For wrkcounter = 0 To 7 Step 1
                CnfgElcPrm.BitParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 120))
            Next
            wrkingbyte = 1
            InitSetCnfgElcPrm = wrkingbyte
            Exit Function
        Catch ex As Exception
            InitSetCnfgElcPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Inverse of InitSetCnfgElcPrm, writing MBWrRegBuf registers 128–255 and storing the byte sum
    ''' of relative registers 2–127 in ChckSumBuf(2). The sixteen DRegParam values go back one
    ''' register each, matching the unpaired read.
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte
        Try
            Dim IncChckSum As UInt16
            Dim wrkingbyte As Byte = 0
            Dim BufIx As Integer
            Dim wrkcounter As Integer

            BufIx = 128

            MBWrRegBuf(BufIx + 0) = CnfgElcPrm.BlockInitMark
            MBWrRegBuf(BufIx + 1) = 0
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then
                InitGetCnfgElcPrm = wrkingbyte
                Exit Function
            End If
            For wrkcounter = 0 To 15 Step 1
                MBWrRegBuf(BufIx + wrkcounter + 2) = CnfgElcPrm.DRegParam(wrkcounter)
            Next
            For wrkcounter = 0 To 59 Step 1
                MBWrRegBuf(BufIx + wrkcounter + 18) = CnfgElcPrm.SRegParam(wrkcounter)
            Next
            For wrkcounter = 0 To 9 Step 1
                MBWrRegBuf(BufIx + wrkcounter + 78) = CType(CnfgElcPrm.EMailServerName1(wrkcounter * 2) And &HFF, UInt16)
                MBWrRegBuf(BufIx + wrkcounter + 78) += CType(((CType(CnfgElcPrm.EMailServerName1((wrkcounter * 2) + 1), UInt16) << 8) And &HFF00), UInt16)
                MBWrRegBuf(BufIx + wrkcounter + 89) = CType((CnfgElcPrm.EMailServerName2((wrkcounter * 2) + 1) And &HFF), UInt16)
                MBWrRegBuf(BufIx + wrkcounter + 89) += CType(((CType(CnfgElcPrm.EMailServerName2((wrkcounter * 2) + 2), UInt16) << 8) And &HFF00), UInt16)
                MBWrRegBuf(BufIx + wrkcounter + 99) = CType((CnfgElcPrm.EMailAccntName(wrkcounter * 2) And &HFF), UInt16)
                MBWrRegBuf(BufIx + wrkcounter + 99) += CType(((CType(CnfgElcPrm.EMailAccntName((wrkcounter * 2) + 1), UInt16) << 8) And &HFF00), UInt16)
                MBWrRegBuf(BufIx + wrkcounter + 110) = CType((CnfgElcPrm.EMailPswrd((wrkcounter * 2) + 1) And &HFF), UInt16)
                MBWrRegBuf(BufIx + wrkcounter + 110) += CType(((CType(CnfgElcPrm.EMailPswrd((wrkcounter * 2) + 2), UInt16) << 8) And &HFF00), UInt16)
            Next


            ' Reassembles the two shared registers from the adjacent array ends so that a read
            ' followed by a write returns the same register contents.
            MBWrRegBuf(BufIx + 88) = CType(CnfgElcPrm.EMailServerName1(20) And &HFF, UInt16)
            MBWrRegBuf(BufIx + 88) += CType(((CType(CnfgElcPrm.EMailServerName2(0), UInt16) << 8) And &HFF00), UInt16)
            MBWrRegBuf(BufIx + 109) = CType(CnfgElcPrm.EMailAccntName(20) And &HFF, UInt16)
            MBWrRegBuf(BufIx + 109) += CType(((CType(CnfgElcPrm.EMailPswrd(0), UInt16) << 8) And &HFF00), UInt16)
            For wrkcounter = 0 To 7 Step 1
                MBWrRegBuf(BufIx + wrkcounter + 120) = CnfgElcPrm.BitParam(wrkcounter)
            Next
            IncChckSum = &H0
            For wrkcounter = 2 To 127 Step 1
                IncChckSum += CType((MBWrRegBuf(BufIx + wrkcounter)), UInt16) And &HFF
                IncChckSum += CType(((MBWrRegBuf(BufIx + wrkcounter)) >> 8), UInt16)
            Next
            ChckSumBuf(2) = IncChckSum
            wrkingbyte = 1
            InitGetCnfgElcPrm = wrkingbyte
            Exit Function
        Catch ex As Exception
            InitGetCnfgElcPrm = 0
        End Try
    End Function
#End Region

#Region "Engine Parameters"
    ''' <summary>
    ''' Parses the block at offset 256. Registers 2–17 hold sixteen single-register values,
    ''' registers 18–119 hold 102 single values, and registers 120–127 hold the bit words. Returns 1
    ''' on success, and 0 on a missing &amp;HAAAA marker or an exception.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte
        Try
            Dim wrkingbyte As Byte = 0
            Dim BufIx As Integer
            Dim wrkcounter As Integer
            BufIx = 256
            CnfgEngPrm.BlockInitMark = (MBRdRegBuf(BufIx + 0))
            CnfgEngPrm.BlockChckSum = (MBRdRegBuf(BufIx + 1))
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then
                InitSetCnfgEngPrm = wrkingbyte
                Exit Function
            End If
            For wrkcounter = 0 To 15 Step 1
                CnfgEngPrm.DRegParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 2))
            Next
            For wrkcounter = 0 To 101 Step 1
                CnfgEngPrm.SRegParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 18))
            Next
            For wrkcounter = 0 To 7 Step 1
                CnfgEngPrm.BitParam(wrkcounter) = (MBRdRegBuf(BufIx + wrkcounter + 120))
            Next
            wrkingbyte = 1
            InitSetCnfgEngPrm = wrkingbyte
            Exit Function
        Catch ex As Exception
            InitSetCnfgEngPrm = 0
        End Try
    End Function

#End Region

End Class
End Namespace
