' Keeps pairs of numeric up-down boxes and track bars showing the same setting, and reads a
' device's full configuration. GetDeviceCnfgAll unlocks the device with the read password, fills
' MBRdRegBuf through Glb_ReadHoldingRegister, then runs sixteen decoders and counts their
' successes. Each decoder shown here reads a 128-register block with a 0xAAAA mark at offset 0 and
' a checksum at offset 1, and fills one configuration structure. The InitGet functions do the
' reverse: they pack a structure into MBWrRegBuf and put a byte-sum checksum in ChckSumBuf. The
' functions return 1 on success and 0 on failure, and show exceptions only when LogFileStatus is
' set.
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Management
Imports Microsoft

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "Local Events Menu"

    ''' <summary>
    ''' Scroll is raised only by user action, not when code sets TrackBar.Value, so copying the
    ''' up-down box's value back to the bar from its ValueChanged handler does not loop.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        ' When AllEvntEnb is False, code can set either control without the other one following
        ' it.
        If AllEvntEnb Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If AllEvntEnb Then
            ' TrackBar.Value throws ArgumentOutOfRangeException outside Minimum..Maximum, so the
            ' two controls need matching ranges; a fractional up-down value is rounded when
            ' converted to the bar's Integer.
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Besides its own track bar, this setting is also copied into NumUpDwn_Cnfg_OvrRnTmr_Fan, so
    ''' the two up-down boxes stay equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value

            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the bar into both up-down boxes, as the ValueChanged handler above does.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value

            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SNTP_RfrshRt.Value = NumUpDwn_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        If AllEvntEnb Then
            ' The bar holds the up-down value shifted by 12, so a negative value becomes a
            ' non-negative bar position; for example, -5 becomes 7 and +3 becomes 15.
            TrckBr_Cnfg_LclTmZn.Value = NumUpDwn_Cnfg_LclTmZn.Value + 12
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        If AllEvntEnb Then
            ' Reverses the +12 offset; for example, bar position 7 gives -5.
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MsgDly_J1939.Value = NumUpDwn_Cnfg_MsgDly_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = NumUpDwn_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MainsCTPrm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MainsCTPrm.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_MainsCTPrm.Value = NumUpDwn_Cnfg_MainsCTPrm.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MainsCTPrm_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MainsCTPrm.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MainsCTPrm.Value = TrckBr_Cnfg_MainsCTPrm.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        If AllEvntEnb Then
            ' The bar stores tenths as whole steps; for example, 2.5 becomes position 25. A value
            ' with hundredths is rounded when converted to the bar's Integer.
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        If AllEvntEnb Then
            ' Integer division by 10 gives a Double here, so position 37 becomes 3.7 rather than
            ' 3.
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SPNMask_J1939.Value = NumUpDwn_Cnfg_SPNMask_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_FMIMask_J1939.Value = NumUpDwn_Cnfg_FMIMask_J1939.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

#End Region


#Region "Get All Device Configuraiton Content"
    ''' <summary>
    ''' Returns 1 only when the unlock, the register read and all sixteen decoders succeed.
    ''' Otherwise it returns 0, or whatever status the unlock or read call returned.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte
        Dim RV As Byte
        Dim MBRetVal As Integer
        Dim MBStatus As Byte

        Try
            MBStatus = 0
            MBRetVal = 0

            ' Copies the device type info into PrmTypInfo before reading; it is cleared again if
            ' the register read fails.
            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)

            ' Nothing is read unless the unlock returns exactly 1; any other value is passed back
            ' to the caller unchanged.
            MBStatus = UnLockDevCnfgRdPassWord()

            If MBStatus = 1 Then

                ' The GSM-over-SCADA path passes MBPollTimeMin and HarmChnIxMax where the direct
                ' path uses the fixed 64 and 30. Both paths pass 128 as the first argument.
                If (isGSMOverScada)
                    ' Clearing the buffer first means data left from an earlier read cannot pass
                    ' the 0xAAAA mark checks in the decoders.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' The flag stays False for the whole read and becomes True only after every
                    ' decoder has succeeded.
                    ReadSequenceSuccesfullyDone = False
                    MBStatus = Glb_ReadHoldingRegister()

                Else
                    '#Initial Device Read All
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, 64, 30)
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    MBStatus = Glb_ReadHoldingRegister()
                End If

                If (MBStatus = 1) Then
                    ' Each decoder returns 1 or 0, so the sum counts the blocks that decoded. For
                    ' example, if one block lacks its 0xAAAA mark, the sum is 15 and the read is
                    ' reported as failed.
                    MBRetVal = MBRetVal + InitSetCnfgPrgPrm()
                    MBRetVal = MBRetVal + InitSetCnfgElcPrm()
                    MBRetVal = MBRetVal + InitSetCnfgEngPrm()
                    MBRetVal = MBRetVal + InitSetCnfgExtrPrm()
                    MBRetVal = MBRetVal + InitSetCnfgIOPrm()
                    MBRetVal = MBRetVal + InitSetCnfgSnd01Prm()
                    MBRetVal = MBRetVal + InitSetCnfgSnd23Prm()
                    MBRetVal = MBRetVal + InitSetCnfgSnd45Prm()
                    MBRetVal = MBRetVal + InitSetCnfgSnd67Prm()
                    MBRetVal = MBRetVal + InitSetCnfgCommPrm()
                    MBRetVal = MBRetVal + InitSetCnfgSynPrm()
                    MBRetVal = MBRetVal + InitSetCnfgInStr1Prm()
                    MBRetVal = MBRetVal + InitSetCnfgInStr2Prm()
                    MBRetVal = MBRetVal + InitSetCnfgInStr3Prm()
                    MBRetVal = MBRetVal + InitSetCnfgInStr4Prm()
                    MBRetVal = MBRetVal + InitGSMPinNumber()

                    ' The write buttons are enabled only when all sixteen blocks decoded, so a
                    ' write never starts from a partly filled configuration.
                    If MBRetVal = 16 Then
                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True

                        TlStrp_ReadState.Text = languageDict("ReadDone")
                        ' Every exit path hides the progress bar with the same arguments.
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' Forces a failure result even though the register read itself returned 1.
                        MBStatus = 0
                    End If

                Else
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False

                    ' A failed register read also discards the device type info copied at the
                    ' start.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If

            Else
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail")

                ReadSequenceSuccesfullyDone = False
            End If

            RV = MBStatus

        Catch ex As Exception
            ' Any exception returns 0. ReadSequenceSuccesfullyDone and the write buttons keep
            ' whatever state they had when the exception was thrown.
            If LogFileStatus Then MsgBox("GetDeviceCnfgAll() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")

            RV = 0
        End Try

        Return RV

    End Function

    ''' <summary>
    ''' Block layout is: register 0 is the mark, 1 is the checksum, 2-17 hold eight 32-bit values as
    ''' high/low register pairs, 18-119 hold 102 single registers, and 120-127 hold eight bit
    ''' registers, reading from offset 0 of MBRdRegBuf. The stored checksum is copied but not
    ''' checked.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte
        Dim RV As Byte
        Dim MBBase As Integer
        Dim MBCntr As Integer
        Dim MBStatus As Byte

        Try
            MBStatus = 0
            MBBase = 0

            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(MBBase + 0)
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(MBBase + 1)

            ' Without the 0xAAAA mark, the function returns 0 after setting only the two header
            ' fields; the other arrays keep their previous contents.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then : RV = MBStatus : Exit Function : End If

            For MBCntr = 0 To 7
                ' The high register comes first. Multiplying by a UInteger literal widens the
                ' result before the add; for example, 0x0001 and 0x86A0 give 0x000186A0, which is
                ' 100000.
                CnfgCalibPrm.DRegParam(MBCntr) = MBRdRegBuf(MBBase + 2 + MBCntr * 2) * &H10000UI + MBRdRegBuf(MBBase + 3 + MBCntr * 2)
            Next

            For MBCntr = 0 To 101
                CnfgCalibPrm.SRegParam(MBCntr) = MBRdRegBuf(MBBase + 18 + MBCntr)
            Next

            For MBCntr = 0 To 7
                CnfgCalibPrm.BitParam(MBCntr) = MBRdRegBuf(MBBase + 120 + MBCntr)
            Next

            MBStatus = 1
            RV = MBStatus

        Catch ex As Exception
            If LogFileStatus Then MsgBox("InitSetCnfgCalibPrm()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RV = 0
        End Try

        Return RV

    End Function

    ''' <summary>
    ''' Packs CnfgCalibPrm into MBWrRegBuf with the same layout the decoder reads, writes 0 into the
    ''' checksum register, and puts the computed sum in ChckSumBuf(0).
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte
        Dim RV As Byte
        Dim MBBase As Integer
        Dim MBCntr As Integer
        Dim CheckSum As UShort
        Dim MBStatus As Byte

        Try
            MBStatus = 0
            MBBase = 0

            MBWrRegBuf(MBBase + 0) = CnfgCalibPrm.BlockInitMark
            MBWrRegBuf(MBBase + 1) = 0

            ' The mark is written before this check, so even a rejected block leaves its mark
            ' value in register 0.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then : RV = MBStatus : Exit Function : End If

            For MBCntr = 0 To 7
                ' Splits each 32-bit value into high and low words; for example, 100000 becomes
                ' 0x0001 in register 2+2n and 0x86A0 in register 3+2n.
                MBWrRegBuf(MBBase + 2 + MBCntr * 2) = (CnfgCalibPrm.DRegParam(MBCntr) >> 16) And &HFFFF
                MBWrRegBuf(MBBase + 3 + MBCntr * 2) = CnfgCalibPrm.DRegParam(MBCntr) And &HFFFF
            Next

            For MBCntr = 0 To 101
                MBWrRegBuf(MBBase + 18 + MBCntr) = CnfgCalibPrm.SRegParam(MBCntr)
            Next

            For MBCntr = 0 To 7
                MBWrRegBuf(MBBase + 120 + MBCntr) = CnfgCalibPrm.BitParam(MBCntr)
            Next

            ' Adds both bytes of registers 2-127, leaving out the mark and the checksum; for
            ' example, 0x1234 adds 0x12 + 0x34 = 0x46. The largest possible total, 126 × 2 × 255 =
            ' 64260, fits in a UShort.
            CheckSum = 0
            For MBCntr = 2 To 127 Step 1

                CheckSum = CheckSum + (MBWrRegBuf(MBBase + MBCntr) And &HFF) + (MBWrRegBuf(MBBase + MBCntr) >> 8)
            Next

            ChckSumBuf(0) = CheckSum

            MBStatus = 1
            RV = MBStatus


        Catch ex As Exception
            If LogFileStatus Then MsgBox("InitGetCnfgCalibPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RV = 0
        End Try

        Return RV

    End Function

    ''' <summary>
    ''' Layout is: 2-7 hold three 32-bit high/low pairs, 8-17 hold ten word registers, 18-77 hold
    ''' sixty single registers, 78-119 hold four 21-byte strings packed two bytes per register, and
    ''' 120-127 hold bit registers. This block also reads from offset 0.
    ''' </summary>
    Private Function InitSetCnfgPrgPrm() As Byte
        Dim RV As Byte
        Dim MBBase As Integer
        Dim MBCntr As Integer
        Dim MBStatus As Byte

        Try
            MBStatus = 0
            MBBase = 0

            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(MBBase + 0)
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(MBBase + 1)

            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then : RV = MBStatus : Exit Function : End If

            For MBCntr = 0 To 2
                CnfgPrgPrm.DRegParam(MBCntr) = MBRdRegBuf(MBBase + 2 + MBCntr * 2) * &H10000UI + MBRdRegBuf(MBBase + 3 + MBCntr * 2)
            Next

            For MBCntr = 0 To 9
                CnfgPrgPrm.WRegParam(MBCntr) = MBRdRegBuf(MBBase + 8 + MBCntr)
            Next

            For MBCntr = 0 To 59
                CnfgPrgPrm.SRegParam(MBCntr) = MBRdRegBuf(MBBase + 18 + MBCntr)
            Next

            For MBCntr = 0 To 9
                ' Each register carries two characters, low byte first; for example, 0x4241 gives
                ' byte 0x41 and then byte 0x42. The first string fills bytes 0-19 from registers
                ' 78-87, and the second fills bytes 1-20 from registers 89-98.
                CnfgPrgPrm.RbwSrvrAddr1(2 * MBCntr + 0) = MBRdRegBuf(MBBase + 78 + MBCntr) And &HFF
                CnfgPrgPrm.RbwSrvrAddr1(2 * MBCntr + 1) = (MBRdRegBuf(MBBase + 78 + MBCntr) >> 8) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2(2 * MBCntr + 1) = MBRdRegBuf(MBBase + 89 + MBCntr) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2(2 * MBCntr + 2) = (MBRdRegBuf(MBBase + 89 + MBCntr) >> 8) And &HFF
            Next
            ' Register 88 is shared: its low byte is the last byte of the first string and its
            ' high byte is the first byte of the second string. Together the two strings use 21
            ' registers for 42 bytes.
            CnfgPrgPrm.RbwSrvrAddr1(20) = MBRdRegBuf(MBBase + 88) And &HFF
            CnfgPrgPrm.RbwSrvrAddr2(0) = (MBRdRegBuf(MBBase + 88) >> 8) And &HFF


            For MBCntr = 0 To 9
                CnfgPrgPrm.SNTPAddr1(2 * MBCntr + 0) = MBRdRegBuf(MBBase + 99 + MBCntr) And &HFF
                CnfgPrgPrm.SNTPAddr1(2 * MBCntr + 1) = (MBRdRegBuf(MBBase + 99 + MBCntr) >> 8) And &HFF
                CnfgPrgPrm.SNTPAddr2(2 * MBCntr + 1) = MBRdRegBuf(MBBase + 110 + MBCntr) And &HFF
                CnfgPrgPrm.SNTPAddr2(2 * MBCntr + 2) = (MBRdRegBuf(MBBase + 110 + MBCntr) >> 8) And &HFF
            Next
            ' The SNTP strings use the same split, with register 109 shared between them.
            CnfgPrgPrm.SNTPAddr1(20) = MBRdRegBuf(MBBase + 109) And &HFF
            CnfgPrgPrm.SNTPAddr2(0) = (MBRdRegBuf(MBBase + 109) >> 8) And &HFF

            For MBCntr = 0 To 7
                CnfgPrgPrm.BitParam(MBCntr) = MBRdRegBuf(MBBase + 120 + MBCntr)
            Next

            MBStatus = 1
            RV = MBStatus

        Catch ex As Exception
            If LogFileStatus Then MsgBox("InitSetCnfgPrgPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RV = 0
        End Try

        Return RV

    End Function

    ''' <summary>
    ''' Packs CnfgPrgPrm into MBWrRegBuf exactly as InitSetCnfgPrgPrm unpacks it. The checksum
    ''' register is written as 0, and the byte sum goes to ChckSumBuf(1).
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte
        Dim RV As Byte
        Dim MBBase As Integer
        Dim MBCntr As Integer
        Dim CheckSum As UShort
        Dim MBStatus As Byte

        Try
            MBStatus = 0
            MBBase = 0
            MBWrRegBuf(MBBase + 0) = CnfgPrgPrm.BlockInitMark
            MBWrRegBuf(MBBase + 1) = 0

            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then : RV = MBStatus : Exit Function : End If

            For MBCntr = 0 To 2
                ' Writes the high word of each 32-bit value first, matching the order the decoder
                ' rebuilds it in.
                MBWrRegBuf(MBBase + 2 + MBCntr * 2) = (CnfgPrgPrm.DRegParam(MBCntr) >> 16) And &HFFFF
                MBWrRegBuf(MBBase + 3 + MBCntr * 2) = CnfgPrgPrm.DRegParam(MBCntr) And &HFFFF
            Next

            For MBCntr = 0 To 9
                MBWrRegBuf(MBBase + 8 + MBCntr) = CnfgPrgPrm.WRegParam(MBCntr)
            Next

            For MBCntr = 0 To 59
                MBWrRegBuf(MBBase + 18 + MBCntr) = CnfgPrgPrm.SRegParam(MBCntr)
            Next

            For MBCntr = 0 To 9
                MBWrRegBuf(MBBase + 78 + MBCntr) = CnfgPrgPrm.RbwSrvrAddr1(2 * MBCntr + 0) And &HFF
                ' The high byte is widened to UShort before the shift, so the 8-bit shift places
                ' it in bits 8-15 of a 16-bit value. Adding it to the low byte then forms the
                ' register; for example, 0x41 and 0x42 give 0x4241.
                MBWrRegBuf(MBBase + 78 + MBCntr) = MBWrRegBuf(MBBase + 78 + MBCntr) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * MBCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(MBBase + 89 + MBCntr) = CnfgPrgPrm.RbwSrvrAddr2(2 * MBCntr + 1) And &HFF
                MBWrRegBuf(MBBase + 89 + MBCntr) = MBWrRegBuf(MBBase + 89 + MBCntr) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * MBCntr + 2)) << 8) And &HFF00)
            Next
            ' Rebuilds the shared register 88 from the last byte of the first server string and
            ' the first byte of the second.
            MBWrRegBuf(MBBase + 88) = CnfgPrgPrm.RbwSrvrAddr1(20) And &HFF
            MBWrRegBuf(MBBase + 88) = MBWrRegBuf(MBBase + 88) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00)

            For MBCntr = 0 To 9
                MBWrRegBuf(MBBase + 99 + MBCntr) = CnfgPrgPrm.SNTPAddr1(2 * MBCntr + 0) And &HFF
                MBWrRegBuf(MBBase + 99 + MBCntr) = MBWrRegBuf(MBBase + 99 + MBCntr) + ((CUShort(CnfgPrgPrm.SNTPAddr1(2 * MBCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(MBBase + 110 + MBCntr) = CnfgPrgPrm.SNTPAddr2(2 * MBCntr + 1) And &HFF
                MBWrRegBuf(MBBase + 110 + MBCntr) = MBWrRegBuf(MBBase + 110 + MBCntr) + ((CUShort(CnfgPrgPrm.SNTPAddr2(2 * MBCntr + 2)) << 8) And &HFF00)
            Next
            ' Register 109 is rebuilt the same way from the two SNTP strings.
            MBWrRegBuf(MBBase + 109) = CnfgPrgPrm.SNTPAddr1(20) And &HFF
            MBWrRegBuf(MBBase + 109) = MBWrRegBuf(MBBase + 109) + ((CUShort(CnfgPrgPrm.SNTPAddr2(0)) << 8) And &HFF00)

            For MBCntr = 0 To 7
                MBWrRegBuf(MBBase + 120 + MBCntr) = CnfgPrgPrm.BitParam(MBCntr)
            Next

            CheckSum = 0

            ' Uses the same byte sum over registers 2-127 as the calibration block.
            For MBCntr = 2 To 127
                CheckSum = CheckSum + (MBWrRegBuf(MBBase + MBCntr) And &HFF) + (MBWrRegBuf(MBBase + MBCntr) >> 8)
            Next

            ChckSumBuf(1) = CheckSum

            MBStatus = 1
            RV = MBStatus

        Catch ex As Exception
            If LogFileStatus Then MsgBox("InitGetCnfgPrgPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RV = 0
        End Try

        Return RV

    End Function

    ''' <summary>
    ''' Reads the block at offset 0x80 (register 128), the second 128-register block in MBRdRegBuf.
    ''' Unlike the program block, registers 2-17 hold sixteen single values, not 32-bit pairs.
    ''' </summary>
    Private Function InitSetCnfgElcPrm() As Byte
        Dim RV As Byte
        Dim MBBase As Integer
        Dim MBCntr As Integer
        Dim MBStatus As Byte

        Try
            MBStatus = 0
            MBBase = &H80
            CnfgElcPrm.BlockInitMark = MBRdRegBuf(MBBase + 0)
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(MBBase + 1)

            If CnfgElcPrm.BlockInitMark <> &HAAAA Then : RV = MBStatus : Exit Function : End If

            For MBCntr = 0 To 15
                ' Each DRegParam entry takes one register here, with no high/low joining.
                CnfgElcPrm.DRegParam(MBCntr) = MBRdRegBuf(MBBase + 2 + MBCntr)
            Next

            For MBCntr = 0 To 59
                CnfgElcPrm.SRegParam(MBCntr) = MBRdRegBuf(MBBase + 18 + MBCntr)
            Next

            ' Four 21-byte strings use registers 78-119, two bytes per register, low byte first.
            ' The server names use 78-98 and share register 88; the account name and password use
            ' 99-119 and share register 109.
            For MBCntr = 0 To 9
                CnfgElcPrm.EMailServerName1(2 * MBCntr + 0) = MBRdRegBuf(MBBase + 78 + MBCntr) And &HFF
                CnfgElcPrm.EMailServerName1(2 * MBCntr + 1) = (MBRdRegBuf(MBBase + 78 + MBCntr) >> 8) And &HFF

                CnfgElcPrm.EMailServerName2(2 * MBCntr + 1) = MBRdRegBuf(MBBase + 89 + MBCntr) And &HFF
                CnfgElcPrm.EMailServerName2(2 * MBCntr + 2) = (MBRdRegBuf(MBBase + 89 + MBCntr) >> 8) And &HFF

                CnfgElcPrm.EMailAccntName(2 * MBCntr + 0) = MBRdRegBuf(MBBase + 99 + MBCntr) And &HFF
                CnfgElcPrm.EMailAccntName(2 * MBCntr + 1) = (MBRdRegBuf(MBBase + 99 + MBCntr) >> 8) And &HFF

                CnfgElcPrm.EMailPswrd(2 * MBCntr + 1) = MBRdRegBuf(MBBase + 110 + MBCntr) And &HFF
                CnfgElcPrm.EMailPswrd(2 * MBCntr + 2) = (MBRdRegBuf(MBBase + 110 + MBCntr) >> 8) And &HFF
            Next
            ' Low byte of register 88 ends the first server name, and its high byte starts the
            ' second.
            CnfgElcPrm.EMailServerName1(20) = MBRdRegBuf(MBBase + 88) And &HFF
            CnfgElcPrm.EMailServerName2(0) = (MBRdRegBuf(MBBase + 88) >> 8) And &HFF

            ' Register 109 is split the same way: its low byte ends the account name and its high
            ' byte starts the password.
            CnfgElcPrm.EMailAccntName(20) = MBRdRegBuf(MBBase + 109) And &HFF
            CnfgElcPrm.EMailPswrd(0) = (MBRdRegBuf(MBBase + 109) >> 8) And &HFF

            ' Registers 120-127 fill the eight bit-parameter entries, as in the other blocks.
            For MBCntr = 0 To 7
                CnfgElcPrm.BitParam(MBCntr) = MBRdRegBuf(MBBase + 120 + MBCntr)
            Next

            MBStatus = 1
            RV = MBStatus

        Catch ex As Exception
            If LogFileStatus Then MsgBox("InitSetCnfgElcPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RV = 0
        End Try

        Return RV

    End Function

#End Region

End Class
End Namespace
