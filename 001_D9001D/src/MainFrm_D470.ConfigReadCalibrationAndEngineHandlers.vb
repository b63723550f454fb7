' Reads the device's whole configuration in one Modbus holding-register read and keeps the engine
' and communication panel controls of the main form in step with each other. GetDeviceCnfgAll
' copies the device type bytes into PrmTypInfo and unlocks reading with a password. It then fills
' the shared MBVariable.MBRdRegBuf from register &H80 and calls fifteen initialisation functions
' whose summed results decide success. InitSetCnfgCalibPrm checks a block marker at the start of
' that buffer, then unpacks 128 words of calibration data into CnfgCalibPrm. The remaining
' handlers mirror each trackbar into its numeric up-down and back, some scaled by ten and one
' offset by twelve, and every one of them does nothing while AllEvntEnb is False.
Imports System.IO.Ports
Imports D9001D.RBTModule
Imports D9001D.MainControlModule
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

#Region "DEVICE_CONFIGURATION_ALL_READ"

    ''' <summary>
    ''' Returns 1 only when the unlock, the register read and all fifteen initialisation calls
    ''' succeed. It returns 0 on a short count or an exception, and on a failed unlock it returns
    ''' whatever the unlock call gave back. The status strip text, the progress display, both write
    ''' buttons and ReadSequenceSuccesfullyDone are all set inside this function, so a caller only
    ''' has to branch on the return value.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte

        Try

            Dim LenCntr As Integer = 0
            Dim RdRegAddr As UInt16
            Dim RdRegQty As Byte
            Dim Errflg As Byte
            Dim Retflg As Byte = 0

            ' The device type bytes are copied before the unlock, so they are set even if the read
            ' later fails. Only a failed register read clears them again; a wrong password or a
            ' short count leaves them in place.
            MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0)
            MBVariable.PrmTypInfo(1) = MBVariable.DevTypInfo(1)
            MBVariable.PrmTypInfo(2) = MBVariable.DevTypInfo(2)

            ' The unlock must come before the read. Any result other than 1 skips the read
            ' entirely and goes to the password branch at the bottom.
            Retflg = UnLockDevCnfgRdPassWord()

            If Retflg = 1 Then

                ' Both paths start at register &H80. Over GSM through SCADA the register count
                ' comes from MBPollTimeMin with error code 19, while the direct link reads a fixed
                ' 64 registers with error code 30.
                If isGSMOverScada = True Then
                    ' The shared buffer is cleared first, so no words from an earlier read remain
                    ' for the later steps to pick up.
                    Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                    RdRegAddr = &H80
                    RdRegQty = MBPollTimeMin
                    Errflg = 19
                    ' SetMBVars stores the address, count and error code that
                    ' Glb_ReadHoldingRegister uses, because that call takes no arguments; the
                    ' order of these two calls matters.
                    MBVariable.SetMBVars(RdRegAddr, RdRegQty, Errflg)
                    SetPrgrssBrVal(True, RdRegQty, Errflg, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' The success flag is dropped before the read, so nothing sees a stale True
                    ' while the read is running or after it ends badly.
                    ReadSequenceSuccesfullyDone = False
                    Retflg = MBVariable.Glb_ReadHoldingRegister()
                Else
                    Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                    RdRegAddr = &H80
                    RdRegQty = 64
                    Errflg = 30
                    MBVariable.SetMBVars(RdRegAddr, RdRegQty, Errflg)
                    SetPrgrssBrVal(True, RdRegQty, Errflg, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    Retflg = MBVariable.Glb_ReadHoldingRegister()
                End If

                If Retflg = 1 Then

                    ' Every call runs and adds its result to LenCntr, even after an earlier one
                    ' has come back short. The test below accepts only a total of exactly 15
                    ' across these fifteen calls. For example, fourteen results of 1 plus one of 0
                    ' give 14, and the whole read is reported as failed.
                    LenCntr += InitSetCnfgPrgPrm()
                    LenCntr += InitSetCnfgElcPrm()
                    LenCntr += InitSetCnfgEngPrm()
                    LenCntr += InitSetCnfgExtrPrm()
                    LenCntr += InitSetCnfgIOPrm()
                    LenCntr += InitSetCnfgSnd01Prm()
                    LenCntr += InitSetCnfgSnd23Prm()
                    LenCntr += InitSetCnfgSnd45Prm()
                    LenCntr += InitSetCnfgSnd67Prm()
                    LenCntr += InitSetCnfgCommPrm()
                    LenCntr += InitSetCnfgInStr1Prm()
                    LenCntr += InitSetCnfgInStr2Prm()
                    LenCntr += InitSetCnfgInStr3Prm()
                    LenCntr += InitSetCnfgInStr4Prm()

                    ' The GSM PIN step is the fifteenth term of the count, so it takes part in
                    ' success on both the GSM path and the direct path.
                    LenCntr += InitGSMPinNumber()

                    If LenCntr = 15 Then

                        ' Writing to the device or to a file is enabled only after a read whose
                        ' count came out at 15.
                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True

                        TlStrp_ReadState.Text = languageDict("ReadDone")
                        ' Every exit path, including the password failure and the exception, calls
                        ' SetPrgrssBrVal with False and the same fixed arguments. This matches the
                        ' call with True made just before the read.
                        SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
                        ReadSequenceSuccesfullyDone = True

                    Else
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' Retflg still holds 1 from the register read, so it is forced to 0 here
                        ' to make the caller see the short count as a failure. Unlike a failed
                        ' register read, this path keeps PrmTypInfo.
                        Retflg = 0
                    End If

                Else
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False
                    ' Clearing PrmTypInfo undoes the device type copy made at the start of the
                    ' function.
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If

            Else
                ' Both write buttons keep their current state here. Only a failed read disables
                ' them.
                SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If

            Return Retflg

        Catch ex As Exception
            ' The message box appears only when ShowMessageBoxes is set. The button states and
            ' ReadSequenceSuccesfullyDone stay as they were when the exception occurred, and the
            ' caller gets 0.
            If ShowMessageBoxes Then
                MsgBox("GetDeviceCnfgAll() : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, GnrlSer2TimeCntrRst, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")
            Return 0
        End Try

    End Function

#Region "CALIBRATION_PARAMS_VAR_FUNC_PROC"

    ''' <summary>
    ''' Unpacks a calibration block from the start of MBVariable.MBRdRegBuf into CnfgCalibPrm and
    ''' returns 1. It returns 0 when the marker is missing or when an exception occurs, for example
    ''' if the buffer holds fewer than 128 words. By word index the layout is: 0 marker, 1 checksum,
    ''' 2 to 17 eight two-word values, 18 to 119 a run of 102 single words, and 120 to 127 eight bit
    ''' words.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte

        Try

            Dim ActRdPermission As Byte = 0
            Dim LenCntr As Integer = 0, lentemp As Integer

            ' LenCntr stays 0 throughout, so every offset below is an absolute buffer index. The
            ' marker and checksum are stored even when the block is then rejected.
            CnfgCalibPrm.BlockInitMark = MBVariable.MBRdRegBuf(LenCntr + 0)
            CnfgCalibPrm.BlockChckSum = MBVariable.MBRdRegBuf(LenCntr + 1)

            ' A block without the &HAAAA marker is rejected before any parameter array is touched,
            ' so DRegParam, SRegParam and BitParam keep their previous contents. The checksum is
            ' only stored here.
            If Not CnfgCalibPrm.BlockInitMark = &HAAAA Then
                Return ActRdPermission
            End If

            For lentemp = 0 To 7
                ' Each value takes its lower-index word as the high half. If words 2 and 3 hold 1
                ' and 5, the result is 1 * 65536 + 5 = 65541. Value n uses words 2 + 2n and 3 +
                ' 2n, so value 7 uses words 16 and 17. The UI suffix makes the multiplier an
                ' unsigned literal.
                CnfgCalibPrm.DRegParam(lentemp) = MBVariable.MBRdRegBuf(LenCntr + 2 + lentemp * 2) * 65536UI + MBVariable.MBRdRegBuf(LenCntr + 3 + lentemp * 2)
            Next

            For lentemp = 0 To 101
                ' Single-word values start right after the eight pairs at word 18, and index 101
                ' lands on word 119.
                CnfgCalibPrm.SRegParam(lentemp) = MBVariable.MBRdRegBuf(LenCntr + 18 + lentemp)
            Next

            For lentemp = 0 To 7
                ' The eight bit-parameter words sit at 120 to 127, which is the highest index this
                ' function reads.
                CnfgCalibPrm.BitParam(lentemp) = MBVariable.MBRdRegBuf(LenCntr + 120 + lentemp)
            Next

            ActRdPermission = 1
            Return ActRdPermission

        Catch ex As Exception
            If ShowMessageBoxes Then
                MsgBox("InitSetCnfgCalibPrm()  : ---> " & ex.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

#End Region

#Region "CONFIGURATION_ENGINE_PANEL"

    ''39 - Engine Panel
#Region "CONFIGURATION_ENGINE_PANEL_L3_PANEL"

    ''' <summary>
    ''' The trackbar holds ten times the numeric value, so 4.5 on the numeric sets position 45. The
    ''' numeric's range times ten must fit inside the trackbar's Minimum and Maximum, because
    ''' TrackBar.Value throws ArgumentOutOfRangeException outside them.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_L3_NormRangeLowLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L3_NormRangeLowLim.ValueChanged
        ' AllEvntEnb gates every handler in this file. Because of it, code can load values into
        ' both controls without each control pushing its value into its twin.
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_L3_NormRangeLowLim.Value = NumUpDwn_Cnfg_Eng_L3_NormRangeLowLim.Value * 10
        End If

    End Sub
    ''' <summary>
    ''' Scroll is raised only when the user moves the trackbar, not when code assigns Value. The
    ''' ValueChanged handler below writes the same number back, which leaves the trackbar unchanged
    ''' and starts no loop.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_L3_SpeedCntrlRangeHighLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L3_SpeedCntrlRangeHighLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeHighLim.Value = TrckBr_Cnfg_Eng_L3_SpeedCntrlRangeHighLim.Value
        End If
    End Sub
    ''' <summary>
    ''' The unscaled pairs assume that the trackbar and the numeric share one range. Copying a
    ''' numeric value the trackbar cannot hold raises an exception from the Value setter.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeHighLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeHighLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_L3_SpeedCntrlRangeHighLim.Value = NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeHighLim.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L3_SpeedCntrlRangeLowLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L3_SpeedCntrlRangeLowLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeLowLim.Value = TrckBr_Cnfg_Eng_L3_SpeedCntrlRangeLowLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeLowLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeLowLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_L3_SpeedCntrlRangeLowLim.Value = NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeLowLim.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_L3_MotorSpeed_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_L3_MotorSpeed.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_L3_MotorSpeed.Value = TrckBr_Cnfg_Eng_L3_MotorSpeed.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_L3_MotorSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_L3_MotorSpeed.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_L3_MotorSpeed.Value = NumUpDwn_Cnfg_Eng_L3_MotorSpeed.Value
        End If
    End Sub

#End Region
#Region "CONFIGURATION_ENGINE_PANEL_TEMPURATURE_INPUT_HIGH-LOW_OFFSET_TEMP_FANS"

    ''' <summary>
    ''' Each probe group repeats one pattern. TmpPr, HighTmpAlrm, LowTmpAlrm, OffsetTemp, FanOnTemp
    ''' and FanOffTemp, with suffix 1, 2 or 3, each pair a trackbar with a numeric and copy the
    ''' value unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_TmpPr1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_TmpPr1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_TmpPr1.Value = TrckBr_Cnfg_Eng_TmpPr1.Value
        End If
    End Sub
    ''' <summary>
    ''' This also fires when the Scroll handler above sets the numeric. The trackbar then receives
    ''' the position it already has, so nothing further happens.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_TmpPr1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_TmpPr1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_TmpPr1.Value = NumUpDwn_Cnfg_Eng_TmpPr1.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_HighTmpAlrm1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_HighTmpAlrm1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_HighTmpAlrm1.Value = TrckBr_Cnfg_Eng_HighTmpAlrm1.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_HighTmpAlrm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_HighTmpAlrm1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_HighTmpAlrm1.Value = NumUpDwn_Cnfg_Eng_HighTmpAlrm1.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_LowTmpAlrm1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_LowTmpAlrm1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_LowTmpAlrm1.Value = TrckBr_Cnfg_Eng_LowTmpAlrm1.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_LowTmpAlrm1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_LowTmpAlrm1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_LowTmpAlrm1.Value = NumUpDwn_Cnfg_Eng_LowTmpAlrm1.Value
        End If
    End Sub
    ''' <summary>
    ''' Offsets are copied without any shift, so a negative offset shows on the trackbar only if its
    ''' Minimum is below zero as well.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_OffsetTemp1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_OffsetTemp1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_OffsetTemp1.Value = TrckBr_Cnfg_Eng_OffsetTemp1.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_OffsetTemp1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_OffsetTemp1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_OffsetTemp1.Value = NumUpDwn_Cnfg_Eng_OffsetTemp1.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_FanOnTemp1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FanOnTemp1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_FanOnTemp1.Value = TrckBr_Cnfg_Eng_FanOnTemp1.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_FanOnTemp1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_FanOnTemp1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_FanOnTemp1.Value = NumUpDwn_Cnfg_Eng_FanOnTemp1.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_FanOffTemp1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FanOffTemp1.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_FanOffTemp1.Value = TrckBr_Cnfg_Eng_FanOffTemp1.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_FanOffTemp1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_FanOffTemp1.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_FanOffTemp1.Value = NumUpDwn_Cnfg_Eng_FanOffTemp1.Value
        End If
    End Sub
    ''' <summary>
    ''' The second probe group uses the same one-to-one copying as group 1 and shares no state with
    ''' it.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_TmpPr2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_TmpPr2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_TmpPr2.Value = TrckBr_Cnfg_Eng_TmpPr2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_TmpPr2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_TmpPr2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_TmpPr2.Value = NumUpDwn_Cnfg_Eng_TmpPr2.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_HighTmpAlrm2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_HighTmpAlrm2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_HighTmpAlrm2.Value = TrckBr_Cnfg_Eng_HighTmpAlrm2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_HighTmpAlrm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_HighTmpAlrm2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_HighTmpAlrm2.Value = NumUpDwn_Cnfg_Eng_HighTmpAlrm2.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_LowTmpAlrm2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_LowTmpAlrm2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_LowTmpAlrm2.Value = TrckBr_Cnfg_Eng_LowTmpAlrm2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_LowTmpAlrm2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_LowTmpAlrm2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_LowTmpAlrm2.Value = NumUpDwn_Cnfg_Eng_LowTmpAlrm2.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_OffsetTemp2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_OffsetTemp2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_OffsetTemp2.Value = TrckBr_Cnfg_Eng_OffsetTemp2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_OffsetTemp2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_OffsetTemp2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_OffsetTemp2.Value = NumUpDwn_Cnfg_Eng_OffsetTemp2.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_FanOnTemp2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FanOnTemp2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_FanOnTemp2.Value = TrckBr_Cnfg_Eng_FanOnTemp2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_FanOnTemp2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_FanOnTemp2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_FanOnTemp2.Value = NumUpDwn_Cnfg_Eng_FanOnTemp2.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_FanOffTemp2_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FanOffTemp2.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_FanOffTemp2.Value = TrckBr_Cnfg_Eng_FanOffTemp2.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_FanOffTemp2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_FanOffTemp2.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_FanOffTemp2.Value = NumUpDwn_Cnfg_Eng_FanOffTemp2.Value
        End If
    End Sub
    ''' <summary>
    ''' The third probe group follows the same pattern, and its controls are independent of groups 1
    ''' and 2.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_TmpPr3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_TmpPr3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_TmpPr3.Value = TrckBr_Cnfg_Eng_TmpPr3.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_TmpPr3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_TmpPr3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_TmpPr3.Value = NumUpDwn_Cnfg_Eng_TmpPr3.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_HighTmpAlrm3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_HighTmpAlrm3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_HighTmpAlrm3.Value = TrckBr_Cnfg_Eng_HighTmpAlrm3.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_HighTmpAlrm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_HighTmpAlrm3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_HighTmpAlrm3.Value = NumUpDwn_Cnfg_Eng_HighTmpAlrm3.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_LowTmpAlrm3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_LowTmpAlrm3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_LowTmpAlrm3.Value = TrckBr_Cnfg_Eng_LowTmpAlrm3.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_LowTmpAlrm3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_LowTmpAlrm3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_LowTmpAlrm3.Value = NumUpDwn_Cnfg_Eng_LowTmpAlrm3.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_OffsetTemp3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_OffsetTemp3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_OffsetTemp3.Value = TrckBr_Cnfg_Eng_OffsetTemp3.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_OffsetTemp3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_OffsetTemp3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_OffsetTemp3.Value = NumUpDwn_Cnfg_Eng_OffsetTemp3.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_FanOnTemp3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FanOnTemp3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_FanOnTemp3.Value = TrckBr_Cnfg_Eng_FanOnTemp3.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_FanOnTemp3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_FanOnTemp3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_FanOnTemp3.Value = NumUpDwn_Cnfg_Eng_FanOnTemp3.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_FanOffTemp3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FanOffTemp3.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_FanOffTemp3.Value = TrckBr_Cnfg_Eng_FanOffTemp3.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_FanOffTemp3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_FanOffTemp3.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_FanOffTemp3.Value = NumUpDwn_Cnfg_Eng_FanOffTemp3.Value
        End If
    End Sub

#End Region
#Region "CONFIGURATION_ENGINE_PANEL_NIGHT_MOD"

    ''' <summary>
    ''' The night mode output voltage is copied unchanged, unlike the two night mode limits below,
    ''' which are scaled.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_NightModOutVolt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_NightModOutVolt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_NightModOutVolt.Value = TrckBr_Cnfg_Eng_NightModOutVolt.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_NightModOutVolt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_NightModOutVolt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_NightModOutVolt.Value = NumUpDwn_Cnfg_Eng_NightModOutVolt.Value
        End If
    End Sub
    ''' <summary>
    ''' The numeric shows the trackbar position divided by ten, so position 37 gives 3.7. CDec makes
    ''' the division run in Decimal, so the quotient is exact before it reaches the numeric.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_NightModNR_HighLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_NightModNR_HighLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_NightModNR_HighLim.Value = CDec(TrckBr_Cnfg_Eng_NightModNR_HighLim.Value) / 10
        End If
    End Sub
    ''' <summary>
    ''' The reverse step multiplies by ten, so 3.7 goes back to 37. The pair round-trips without
    ''' drift as long as the numeric shows at most one decimal place.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Eng_NightModNR_HighLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_NightModNR_HighLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_NightModNR_HighLim.Value = NumUpDwn_Cnfg_Eng_NightModNR_HighLim.Value * 10
        End If
    End Sub
    ''' <summary>
    ''' This uses the same tenths scaling as the high limit, so position 12 shows 1.2.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_NightModNR_LowLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_NightModNR_LowLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_NightModNR_LowLim.Value = CDec(TrckBr_Cnfg_Eng_NightModNR_LowLim.Value) / 10
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_NightModNR_LowLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_NightModNR_LowLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_NightModNR_LowLim.Value = NumUpDwn_Cnfg_Eng_NightModNR_LowLim.Value * 10
        End If
    End Sub

#End Region
#Region "CONFIGURATION_ENGINE_PANEL_MOTOR_IDLE_STATE_ALARM"

    ''' <summary>
    ''' The idle alarm timer is copied unchanged in both directions.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_MotIdleAlrmTmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_MotIdleAlrmTmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_MotIdleAlrmTmr.Value = TrckBr_Cnfg_Eng_MotIdleAlrmTmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_MotIdleAlrmTmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_MotIdleAlrmTmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_MotIdleAlrmTmr.Value = NumUpDwn_Cnfg_Eng_MotIdleAlrmTmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The minimum and maximum input voltage limits are two separate pairs, and each copies its own
    ''' value unchanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_MotIdleInpVoltMinLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_MotIdleInpVoltMinLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_MotIdleInpVoltMinLim.Value = TrckBr_Cnfg_Eng_MotIdleInpVoltMinLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_MotIdleInpVoltMinLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_MotIdleInpVoltMinLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_MotIdleInpVoltMinLim.Value = NumUpDwn_Cnfg_Eng_MotIdleInpVoltMinLim.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_MotIdleInpVoltMaxLim_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_MotIdleInpVoltMaxLim.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_MotIdleInpVoltMaxLim.Value = TrckBr_Cnfg_Eng_MotIdleInpVoltMaxLim.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_MotIdleInpVoltMaxLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_MotIdleInpVoltMaxLim.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_MotIdleInpVoltMaxLim.Value = NumUpDwn_Cnfg_Eng_MotIdleInpVoltMaxLim.Value
        End If
    End Sub

#End Region
#Region "CONFIGURATION_ENGINE_PANEL_GENERAL_SERVICE_PANEL"

    ''' <summary>
    ''' The service times of motors 1 to 3 and the two general service hours are one-to-one pairs. A
    ''' value the trackbar cannot hold raises an exception from the Value setter.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_Mot1SerTime_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_Mot1SerTime.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_Mot1SerTime.Value = TrckBr_Cnfg_Eng_Mot1SerTime.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_Mot1SerTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_Mot1SerTime.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_Mot1SerTime.Value = NumUpDwn_Cnfg_Eng_Mot1SerTime.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_Mot2SerTime_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_Mot2SerTime.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_Mot2SerTime.Value = TrckBr_Cnfg_Eng_Mot2SerTime.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_Mot2SerTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_Mot2SerTime.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_Mot2SerTime.Value = NumUpDwn_Cnfg_Eng_Mot2SerTime.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_Mot3SerTime_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_Mot3SerTime.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_Mot3SerTime.Value = TrckBr_Cnfg_Eng_Mot3SerTime.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_Mot3SerTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_Mot3SerTime.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_Mot3SerTime.Value = NumUpDwn_Cnfg_Eng_Mot3SerTime.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_GenSer1Hour_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_GenSer1Hour.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_GenSer1Hour.Value = TrckBr_Cnfg_Eng_GenSer1Hour.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_GenSer1Hour_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_GenSer1Hour.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_GenSer1Hour.Value = NumUpDwn_Cnfg_Eng_GenSer1Hour.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Eng_GenSer2Hour_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_GenSer2Hour.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Eng_GenSer2Hour.Value = TrckBr_Cnfg_Eng_GenSer2Hour.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Eng_GenSer2Hour_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Eng_GenSer2Hour.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Eng_GenSer2Hour.Value = NumUpDwn_Cnfg_Eng_GenSer2Hour.Value
        End If
    End Sub

#End Region

#End Region

#Region "CONFIGURATION_COMMUNICATION_PANEL"

    ''' <summary>
    ''' The SNTP refresh rate pair copies its value unchanged in both directions, like the engine
    ''' pairs.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SNTP_RfrshRt.Value = NumUpDwn_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

#Region "CONFIGURATION_COMMUNICATION_PANEL_TIME_ZONE"

    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged

        If AllEvntEnb Then
            ' The trackbar position is the zone shifted up by 12. Zone -3 sits at 9, zone +5 sits
            ' at 17, and position 0 stands for zone -12.
            TrckBr_Cnfg_LclTmZn.Value = NumUpDwn_Cnfg_LclTmZn.Value + 12
        End If

    End Sub
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        If AllEvntEnb Then
            ' Subtracting 12 undoes the shift made in the ValueChanged handler, so position 9
            ' gives back zone -3.
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
        End If
    End Sub

#End Region

#End Region

#End Region

End Class
End Namespace
