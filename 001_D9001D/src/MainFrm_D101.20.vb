' Keeps each configuration NumericUpDown and its TrackBar showing the same value, and reads the
' device configuration over Modbus into per-block parameter objects. GetDeviceCnfgAll copies the
' device type info, unlocks reading and fills MBVariable.MBRdRegBuf with one holding-register
' read. It then runs a chain of InitSetCnfg parsers, each decoding a 128-word block at its AbsIndx
' offset and checking for the &HAAAA marker. The InitGetCnfg routines work the other way: they
' pack a block into MBVariable.MBWrRegBuf and store a byte-sum checksum in ChckSumBuf. All the
' control handlers do nothing while MBVariable.AllEvntEnb is False.
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits Form

#Region " Feautre "

    ''' <summary>
    ''' Mirrors the box into its TrackBar and also into NumUpDwn_Cnfg_RestTmr_Crnk, so both boxes
    ''' hold the same value. Setting TrackBar.Value in code does not raise Scroll, so the pair
    ''' cannot loop. Both controls need matching ranges, because an out-of-range Value assignment
    ''' throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        ' While AllEvntEnb is False, values can be loaded into the controls without being copied
        ' to their partners. That copying happens here in the reverse direction.
        If (MBVariable.AllEvntEnb = True) Then
            ' Convert.ToInt32 on a Decimal rounds to the nearest even integer, so a fractional box
            ' value does not simply truncate on the TrackBar.
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value)
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Runs on user dragging. Writing the box raises its ValueChanged, which writes back the same
    ''' integer, so no further events follow.
    ''' </summary>
    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            ' Keeps the rest-timer box equal to this timer, as the ValueChanged path does.
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Plain two-way mirror with no scaling. The same pattern repeats for the timer pairs below.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_EngHt_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_EngHt_Tmr.Value)
        End If
    End Sub


    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_EngHt_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_EngHt_Tmr.Value = TrckBr_Cnfg_EngHt_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Despite the Scroll in its name, this handler is wired to the box's ValueChanged event.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_PriorToTransfer_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_PriorToTransfer_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_PriorToTransfer_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_PriorToTransfer_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_PriorToTransfer_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_PriorToTransfer_Tmr.Value = TrckBr_Cnfg_PriorToTransfer_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_ColDwn_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ColDwn_Tmr.Value = TrckBr_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_StpSlnd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_StpSlnd_Tmr.Value = TrckBr_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_Chk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Chk_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Chk_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_IdlSpd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Like the crank pair, this also copies the value into NumUpDwn_Cnfg_OvrRnTmr_Fan, so the two
    ''' boxes stay equal.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value)
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes the fan overrun box from the TrackBar as well, matching the ValueChanged path.
    ''' </summary>
    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' The J1939 pairs from here on use the same unscaled mirroring as the timers.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_MsgDly_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_MsgDly_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    ''' <summary>
    ''' The TrackBar works in tenths of the box value. For example, 2.5 in the box gives 25 on the
    ''' TrackBar, and a value of 24.5 after scaling rounds to 24.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = Convert.ToInt32(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
        End If
    End Sub

    ''' <summary>
    ''' Reverses the scale: a TrackBar at 25 gives 25 / 10.0 = 2.5 in the box. That box change then
    ''' returns 25 to the TrackBar through ValueChanged.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10.0
        End If
    End Sub

    ''' <summary>
    ''' The mask pairs mirror raw integers. The TrackBar range must cover every value the box
    ''' allows.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_SPNMask_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SPNMask_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If (MBVariable.AllEvntEnb = True) Then
            TrckBr_Cnfg_FMIMask_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_FMIMask_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll
        If (MBVariable.AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

#End Region

#Region " Config Read-Write "

    ''' <summary>
    ''' Returns 1 only when the unlock, the register read and all 16 block parsers succeed. It
    ''' returns 0 on read or parse failure or on an exception. After a failed unlock, the unlock
    ''' result is returned unchanged.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte
        Try
            Dim GetAllRetVal As Byte = 0
            Dim ByteVal As Integer = 0

            ' Copies the first three device-type entries into PrmTypInfo before anything is read.
            ' The failed-read path clears PrmTypInfo again.
            MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0)
            MBVariable.PrmTypInfo(1) = MBVariable.DevTypInfo(1)
            MBVariable.PrmTypInfo(2) = MBVariable.DevTypInfo(2)
            ' A result of 1 means reading is unlocked. Any other value skips the read and reports
            ' a password failure.
            GetAllRetVal = Me.UnLockDevCnfgRdPassWord()

            If (GetAllRetVal = 1) Then
                ' Both branches clear the read buffer first, so words the read does not fill are
                ' 0, and their markers then fail the &HAAAA checks.
                If (isGSMOverScada = True) Then
                    Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                    ' The GSM path passes MBPollTimeMin and HarmChnIxMax to both SetMBVars and the
                    ' progress bar. The direct path below uses the fixed values 64 and 30.
                    MBVariable.SetMBVars(Convert.ToUInt16(128), Convert.ToByte(MBPollTimeMin), Convert.ToByte(HarmChnIxMax))
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    Me.TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' Cleared before the read starts, so a stale True cannot survive a read that
                    ' is interrupted or fails.
                    ReadSequenceSuccesfullyDone = False
                    ' A single call fills MBRdRegBuf. Every InitSetCnfg parser below then decodes
                    ' its own slice of that buffer.
                    GetAllRetVal = MBVariable.Glb_ReadHoldingRegister()
                Else
                    Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                    MBVariable.SetMBVars(Convert.ToUInt16(128), Convert.ToByte(64), Convert.ToByte(30))
                    Me.SetPrgrssBrVal(True, 64, 30, 1, 0)
                    Me.TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    GetAllRetVal = MBVariable.Glb_ReadHoldingRegister()
                End If

                ' Each block parser returns 1 or 0. A block without its marker is skipped and does
                ' not stop the other blocks, but the read then counts as failed.
                If (GetAllRetVal = 1) Then
                    ' Each parser adds 1 on success, so with 16 parsers a complete read sums to
                    ' 16. For example, one missing marker leaves 15.
                    ByteVal += Me.InitSetCnfgPrgPrm()
                    ByteVal += Me.InitSetCnfgElcPrm()
                    ByteVal += Me.InitSetCnfgEngPrm()
                    ByteVal += Me.InitSetCnfgExtrPrm()
                    ByteVal += Me.InitSetCnfgIOPrm()
                    ByteVal += Me.InitSetCnfgSnd01Prm()
                    ByteVal += Me.InitSetCnfgSnd23Prm()
                    ByteVal += Me.InitSetCnfgSnd45Prm()
                    ByteVal += Me.InitSetCnfgSnd67Prm()
                    ByteVal += Me.InitSetCnfgCommPrm()
                    ByteVal += Me.InitSetCnfgSynPrm()
                    ByteVal += Me.InitSetCnfgInStr1Prm()
                    ByteVal += Me.InitSetCnfgInStr2Prm()
                    ByteVal += Me.InitSetCnfgInStr3Prm()
                    ByteVal += Me.InitSetCnfgInStr4Prm()
                    ByteVal += Me.InitGSMPinNumber()

                    ' Writing to the device or to a file is enabled only after a complete parse.
                    If (ByteVal = 16) Then
                        Me.Btn_WrToDev.Enabled = True
                        Me.Btn_WrToFile.Enabled = True


                        Me.TlStrp_ReadState.Text = languageDict("ReadDone")
                        Me.SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Me.Btn_WrToDev.Enabled = False
                        Me.Btn_WrToFile.Enabled = False
                        Me.TlStrp_ReadState.Text = languageDict("ReadFail")
                        Me.SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' Overrides the read's success value, so a read that worked but parsed
                        ' only partly still returns 0.
                        GetAllRetVal = 0
                    End If
                Else
                    Me.Btn_WrToDev.Enabled = False
                    Me.Btn_WrToFile.Enabled = False
                    ' PrmTypInfo is cleared on a failed register read but not on a partial parse
                    ' or a password failure.
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    Me.TlStrp_ReadState.Text = languageDict("ReadFail")
                    Me.SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If
            Else
                ' No read took place, so the buttons keep whatever state an earlier read gave
                ' them.
                Me.SetPrgrssBrVal(False, 64, 32, 1, 0)
                Me.TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If

            Return GetAllRetVal

        Catch MsgBxExcptn As Exception
            ' This message box never shows; the exception is reported only through the status text
            ' and the 0 result.
            If (False) Then
                MsgBox("GetDeviceCnfgAll() : ---> " + MsgBxExcptn.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            ' The catch does not reset ReadSequenceSuccesfullyDone or the buttons, so they keep
            ' the state set before the exception.
            Me.SetPrgrssBrVal(False, 64, 32, 1, 0)
            Me.TlStrp_ReadState.Text = languageDict("ReadFail")
            Return (0)
        End Try
    End Function


    ''' <summary>
    ''' Decodes words 0 to 127 of the read buffer, the same range InitSetCnfgPrgPrm parses, but with
    ''' a different layout. It returns 1 on success and 0 if the marker is missing or indexing
    ''' throws.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte
        Try
            Dim ByteVal As Integer
            Dim AbsIndx As Integer
            Dim CfgInitOK As Byte = 0

            AbsIndx = 0

            ' Word 0 holds the block marker and word 1 the checksum. Both are stored as read, and
            ' the checksum is not verified here.
            CnfgCalibPrm.BlockInitMark = MBVariable.MBRdRegBuf(AbsIndx + 0)
            CnfgCalibPrm.BlockChckSum = MBVariable.MBRdRegBuf(AbsIndx + 1)
            ' Without the marker the parameter arrays are left untouched, keeping their earlier
            ' contents.
            If (CnfgCalibPrm.BlockInitMark <> &HAAAAUS) Then
                Return (CfgInitOK)
            End If

            ' 32 / 4 gives 8 double registers. Each uses two words, high word first, covering
            ' words 2 to 17.
            For ByteVal = 0 To ((32 / 4) - 1)
                ' For example, word 2 = &H0001 and word 3 = &H86A0 give &H0001 * &H10000 + &H86A0
                ' = &H186A0, which is 100000. The UI suffix keeps the product in UInteger
                ' arithmetic.
                CnfgCalibPrm.DRegParam(ByteVal) = ((MBVariable.MBRdRegBuf((AbsIndx + 2 + (ByteVal * 2))) * &H10000UI) + (MBVariable.MBRdRegBuf((AbsIndx + 3 + (ByteVal * 2)))))
            Next

            ' 102 single registers fill words 18 to 119, directly after the double registers.
            For ByteVal = 0 To (102 - 1)
                CnfgCalibPrm.SRegParam(ByteVal) = (MBVariable.MBRdRegBuf((AbsIndx + 18 + ByteVal)))
            Next

            ' 16 / 2 gives 8 bit-parameter words at 120 to 127, ending the 128-word block.
            For ByteVal = 0 To ((16 / 2) - 1)
                CnfgCalibPrm.BitParam(ByteVal) = (MBVariable.MBRdRegBuf((AbsIndx + 120 + ByteVal)))
            Next

            CfgInitOK = 1
            Return (CfgInitOK)
        Catch MsgBxExcptn As Exception
            If (False) Then
                MsgBox("InitSetCnfgCalibPrm()  : ---> " + MsgBxExcptn.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgCalibPrm into words 0 to 127 of the write buffer, mirroring InitSetCnfgCalibPrm.
    ''' The block checksum goes into ChckSumBuf(0) instead of word 1. InitGetCnfgPrgPrm writes the
    ''' same words, so the buffer holds whichever of the two ran last.
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte
        Try
            Dim AbsIndx As Integer
            Dim ByteVal As Integer
            Dim TmpChcksum As UInt16
            Dim CfgInitOK As Byte = 0

            AbsIndx = 0

            MBVariable.MBWrRegBuf((AbsIndx + 0)) = CnfgCalibPrm.BlockInitMark
            ' The checksum slot in the buffer is written as 0; the computed sum is kept in
            ' ChckSumBuf.
            MBVariable.MBWrRegBuf((AbsIndx + 1)) = &H0

            ' With no valid marker only words 0 and 1 are written, and ChckSumBuf(0) keeps its old
            ' value.
            If (CnfgCalibPrm.BlockInitMark <> &HAAAAUS) Then
                Return (CfgInitOK)
            End If

            For ByteVal = 0 To ((32 / 4) - 1)
                ' Splits each 32-bit value back into high and low words, the reverse of the read.
                ' For example, 100000 gives &H0001 and &H86A0.
                MBVariable.MBWrRegBuf((AbsIndx + 2 + (ByteVal * 2))) = (CUShort((CnfgCalibPrm.DRegParam(ByteVal) >> 16) And &HFFFF))
                MBVariable.MBWrRegBuf((AbsIndx + 3 + (ByteVal * 2))) = (CUShort((CnfgCalibPrm.DRegParam(ByteVal)) And &HFFFF))
            Next

            For ByteVal = 0 To (102 - 1)
                ' DirectCast performs no numeric conversion, so these elements must already be
                ' UInt16 values.
                MBVariable.MBWrRegBuf((AbsIndx + 18 + ByteVal)) = (DirectCast(CnfgCalibPrm.SRegParam(ByteVal), UInt16))
            Next

            For ByteVal = 0 To ((16 / 2) - 1)
                MBVariable.MBWrRegBuf((AbsIndx + 120 + ByteVal)) = (DirectCast(CnfgCalibPrm.BitParam(ByteVal), UInt16))
            Next

            TmpChcksum = 0
            ' (64 * 4) / 2 - 1 = 127, so the sum covers words 2 to 127 and leaves out the marker
            ' and the checksum word.
            For ByteVal = 2 To (((64 * 4) / 2) - 1)
                ' Adds the low and high byte of each word. The most it can reach is 126 words *
                ' 510 = 64260, which still fits in a UInt16.
                TmpChcksum += ((MBVariable.MBWrRegBuf((AbsIndx + ByteVal)) And &HFF) + ((MBVariable.MBWrRegBuf((AbsIndx + ByteVal)) >> 8)))
            Next
            ' Slot 0 belongs to the calibration block; the program block uses slot 1.
            ChckSumBuf(0) = TmpChcksum

            CfgInitOK = 1
            Return (CfgInitOK)
        Catch MsgBxExcptn As Exception
            If (False) Then
                MsgBox("InitGetCnfgCalibPrm() : ---> " + MsgBxExcptn.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Decodes the program block at words 0 to 127: 3 double registers, 10 word registers, 60
    ''' single registers, two 21-byte address arrays packed into words 78 to 98, and 8 bit words. It
    ''' returns 1 on success and 0 if the marker is missing or indexing throws.
    ''' </summary>
    Private Function InitSetCnfgPrgPrm() As Byte
        Try
            Dim ByteVal As Integer
            Dim AbsIndx As Integer
            Dim CfgInitOK As Byte = 0

            AbsIndx = 0

            CnfgPrgPrm.BlockInitMark = MBVariable.MBRdRegBuf((AbsIndx + 0))
            CnfgPrgPrm.BlockChckSum = MBVariable.MBRdRegBuf((AbsIndx + 1))
            If (CnfgPrgPrm.BlockInitMark <> &HAAAAUS) Then
                Return (CfgInitOK)
            End If

            ' 12 / 4 gives 3 double registers in words 2 to 7, high word first.
            For ByteVal = 0 To ((12 / 4) - 1)
                CnfgPrgPrm.DRegParam(ByteVal) = ((MBVariable.MBRdRegBuf((AbsIndx + 2 + (ByteVal * 2))) * &H10000UI) + (MBVariable.MBRdRegBuf((AbsIndx + 3 + (ByteVal * 2)))))
            Next

            ' Ten word registers fill 8 to 17, so the single registers start at 18 as in the other
            ' blocks.
            For ByteVal = 0 To (10 - 1)
                CnfgPrgPrm.WRegParam(ByteVal) = (MBVariable.MBRdRegBuf((AbsIndx + 8 + ByteVal)))
            Next

            ' 60 single registers occupy words 18 to 77, leaving 78 onward for the packed byte
            ' arrays.
            For ByteVal = 0 To (60 - 1)
                CnfgPrgPrm.SRegParam(ByteVal) = (MBVariable.MBRdRegBuf((AbsIndx + 18 + ByteVal)))
            Next

            ' Each word holds two bytes, low byte first. Ten words fill bytes 0 to 19 of
            ' RbwSrvrAddr1 from words 78 to 87.
            For ByteVal = 0 To ((20 / 2) - 1)
                ' For example, word &H4241 gives byte &H41 at the even index and &H42 at the next
                ' odd one.
                CnfgPrgPrm.RbwSrvrAddr1((2 * ByteVal)) = (CByte((MBVariable.MBRdRegBuf((AbsIndx + 78 + ByteVal))) And &HFF))
                CnfgPrgPrm.RbwSrvrAddr1(((2 * ByteVal) + 1)) = (CByte(((MBVariable.MBRdRegBuf((AbsIndx + 78 + ByteVal))) >> 8) And &HFF))
                ' RbwSrvrAddr2 starts at index 1 here because its byte 0 shares word 88 with
                ' RbwSrvrAddr1. Words 89 to 98 fill its bytes 1 to 20.
                CnfgPrgPrm.RbwSrvrAddr2(((2 * ByteVal) + 1)) = (CByte((MBVariable.MBRdRegBuf((AbsIndx + 89 + ByteVal))) And &HFF))
                CnfgPrgPrm.RbwSrvrAddr2(((2 * ByteVal) + 2)) = (CByte(((MBVariable.MBRdRegBuf((AbsIndx + 89 + ByteVal))) >> 8) And &HFF))
            Next
            ' Word 88 is split across the two arrays: the low byte is byte 20 of the first and the
            ' high byte is byte 0 of the second. So each array holds 21 bytes in 10.5 words.
            CnfgPrgPrm.RbwSrvrAddr1((2 * 10)) = (CByte((MBVariable.MBRdRegBuf((AbsIndx + 88))) And &HFF))
            CnfgPrgPrm.RbwSrvrAddr2(0) = (CByte(((MBVariable.MBRdRegBuf((AbsIndx + 88))) >> 8) And &HFF))

            ' Words 99 to 119 are not read by this block.
            For ByteVal = 0 To ((16 / 2) - 1)
                CnfgPrgPrm.BitParam(ByteVal) = (MBVariable.MBRdRegBuf((AbsIndx + 120 + ByteVal)))
            Next

            CfgInitOK = 1
            Return (CfgInitOK)
        Catch MsgBxExcptn As Exception
            If (False) Then
                MsgBox("InitSetCnfgPrgPrm() : ---> " + MsgBxExcptn.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgPrgPrm into words 0 to 127 of the write buffer using the same layout
    ''' InitSetCnfgPrgPrm reads, and stores the byte-sum checksum in ChckSumBuf(1).
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte
        Try
            Dim AbsIndx As Integer
            Dim ByteVal As Integer
            Dim TmpChcksum As UInt16
            Dim CfgInitOK As Byte = 0

            AbsIndx = 0

            ' The marker is written before the check, so even an invalid block leaves its marker
            ' value in word 0.
            MBVariable.MBWrRegBuf((AbsIndx + 0)) = CnfgPrgPrm.BlockInitMark
            MBVariable.MBWrRegBuf((AbsIndx + 1)) = &H0

            If (CnfgPrgPrm.BlockInitMark <> &HAAAAUS) Then
                Return (CfgInitOK)
            End If

            ' Each of the 3 double registers becomes a high word and a low word in 2 to 7.
            For ByteVal = 0 To ((12 / 4) - 1)
                MBVariable.MBWrRegBuf((AbsIndx + 2 + (ByteVal * 2))) = ((CUShort((CnfgPrgPrm.DRegParam(ByteVal) >> 16) And &HFFFF)))
                MBVariable.MBWrRegBuf((AbsIndx + 3 + (ByteVal * 2))) = ((CUShort((CnfgPrgPrm.DRegParam(ByteVal)) And &HFFFF)))
            Next

            For ByteVal = 0 To (10 - 1)
                MBVariable.MBWrRegBuf((AbsIndx + 8 + ByteVal)) = ((DirectCast(CnfgPrgPrm.WRegParam(ByteVal), UInt16)))
            Next

            For ByteVal = 0 To (60 - 1)
                MBVariable.MBWrRegBuf((AbsIndx + 18 + ByteVal)) = ((DirectCast(CnfgPrgPrm.SRegParam(ByteVal), UInt16)))
            Next

            ' Rebuilds the low-then-high byte pairs. For example, bytes &H41 and &H42 give &H0041
            ' + &H4200 = &H4241.
            For ByteVal = 0 To ((20 / 2) - 1)
                MBVariable.MBWrRegBuf((AbsIndx + 78 + ByteVal)) = ((CUShort((CnfgPrgPrm.RbwSrvrAddr1(((2 * ByteVal)))) And &HFF)))
                ' The += needs the low byte assigned on the line before, otherwise it would add to
                ' the word's old contents.
                MBVariable.MBWrRegBuf((AbsIndx + 78 + ByteVal)) += ((CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr1(((2 * ByteVal) + 1))) << 8) And &HFF00)))
                MBVariable.MBWrRegBuf((AbsIndx + 89 + ByteVal)) = ((CUShort((CnfgPrgPrm.RbwSrvrAddr2(((2 * ByteVal) + 1))) And &HFF)))
                MBVariable.MBWrRegBuf((AbsIndx + 89 + ByteVal)) += ((CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr2(((2 * ByteVal) + 2))) << 8) And &HFF00)))
            Next
            ' Re-creates the shared word 88: byte 20 of RbwSrvrAddr1 as the low byte and byte 0 of
            ' RbwSrvrAddr2 as the high byte.
            MBVariable.MBWrRegBuf((AbsIndx + 88)) = ((CUShort((CnfgPrgPrm.RbwSrvrAddr1(((2 * 10)))) And &HFF)))
            MBVariable.MBWrRegBuf((AbsIndx + 88)) += ((CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00)))

            For ByteVal = 0 To (8 - 1)
                MBVariable.MBWrRegBuf((AbsIndx + 120 + ByteVal)) = (DirectCast(CnfgPrgPrm.BitParam(ByteVal), UInt16))
            Next

            ' Same 2 to 127 byte sum as the calibration block, so words 99 to 119 are included
            ' even though this routine never writes them.
            TmpChcksum = 0
            For ByteVal = 2 To (((64 * 4) / 2) - 1)
                TmpChcksum += ((MBVariable.MBWrRegBuf((AbsIndx + ByteVal)) And &HFF) + ((MBVariable.MBWrRegBuf((AbsIndx + ByteVal)) >> 8)))
            Next
            ' Slot 1 belongs to the program block. A caller that later writes the checksum word
            ' must take it from here.
            ChckSumBuf(1) = TmpChcksum

            CfgInitOK = 1
            Return (CfgInitOK)
        Catch MsgBxExcptn As Exception
            If (False) Then
                MsgBox("InitGetCnfgPrgPrm() : --->" + MsgBxExcptn.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Decodes the block at words 128 to 255: 16 single-word DRegParam values, 60 single registers,
    ''' four 21-byte arrays packed in low-then-high byte order, and 8 bit words. It returns 1 on
    ''' success and 0 if the marker is missing or indexing throws.
    ''' </summary>
    Private Function InitSetCnfgElcPrm() As Byte
        Try
            Dim ByteVal As Integer
            Dim AbsIndx As Integer
            Dim CfgInitOK As Byte = 0

            ' The offset of 128 places this block directly after the 128-word program block, so
            ' every relative index below is added to 128.
            AbsIndx = 128

            CnfgElcPrm.BlockInitMark = MBVariable.MBRdRegBuf((AbsIndx + 0))
            CnfgElcPrm.BlockChckSum = MBVariable.MBRdRegBuf((AbsIndx + 1))
            If (CnfgElcPrm.BlockInitMark <> &HAAAAUS) Then
                Return (CfgInitOK)
            End If

            ' Unlike the other blocks, DRegParam here takes one word per entry: 16 words from 130
            ' to 145.
            For ByteVal = 0 To (16 - 1)
                CnfgElcPrm.DRegParam(ByteVal) = (MBVariable.MBRdRegBuf((AbsIndx + 2 + ByteVal)))
            Next

            ' 60 single registers occupy relative words 18 to 77, the same position as in the
            ' program block.
            For ByteVal = 0 To (60 - 1)
                CnfgElcPrm.SRegParam(ByteVal) = (MBVariable.MBRdRegBuf((AbsIndx + 18 + ByteVal)))
            Next

            ' The first pair repeats the program block's address layout in relative words 78 to
            ' 98, with word 88 shared.
            For ByteVal = 0 To ((20 / 2) - 1)
                CnfgElcPrm.EMailServerName1((2 * ByteVal)) = ((CByte((MBVariable.MBRdRegBuf((AbsIndx + 78 + ByteVal))) And &HFF)))
                CnfgElcPrm.EMailServerName1(((2 * ByteVal) + 1)) = ((CByte(((MBVariable.MBRdRegBuf((AbsIndx + 78 + ByteVal))) >> 8) And &HFF)))
                CnfgElcPrm.EMailServerName2(((2 * ByteVal) + 1)) = ((CByte((MBVariable.MBRdRegBuf((AbsIndx + 89 + ByteVal))) And &HFF)))
                CnfgElcPrm.EMailServerName2(((2 * ByteVal) + 2)) = ((CByte(((MBVariable.MBRdRegBuf((AbsIndx + 89 + ByteVal))) >> 8) And &HFF)))
                ' EMailAccntName fills bytes 0 to 19 from relative words 99 to 108, which starts a
                ' second shared-word pair.
                CnfgElcPrm.EMailAccntName((2 * ByteVal)) = ((CByte((MBVariable.MBRdRegBuf((AbsIndx + 99 + ByteVal))) And &HFF)))
                CnfgElcPrm.EMailAccntName(((2 * ByteVal) + 1)) = ((CByte(((MBVariable.MBRdRegBuf((AbsIndx + 99 + ByteVal))) >> 8) And &HFF)))
                ' EMailPswrd starts at index 1 because its byte 0 comes from the high byte of word
                ' 109. Words 110 to 119 supply bytes 1 to 20.
                CnfgElcPrm.EMailPswrd(((2 * ByteVal) + 1)) = ((CByte((MBVariable.MBRdRegBuf((AbsIndx + 110 + ByteVal))) And &HFF)))
                CnfgElcPrm.EMailPswrd(((2 * ByteVal) + 2)) = ((CByte(((MBVariable.MBRdRegBuf((AbsIndx + 110 + ByteVal))) >> 8) And &HFF)))
            Next
            ' Word 88 splits between the two server-name arrays, the low byte ending the first and
            ' the high byte starting the second.
            CnfgElcPrm.EMailServerName1((2 * 10)) = ((CByte((MBVariable.MBRdRegBuf((AbsIndx + 88))) And &HFF)))
            CnfgElcPrm.EMailServerName2(0) = ((CByte(((MBVariable.MBRdRegBuf((AbsIndx + 88))) >> 8) And &HFF)))
            ' Word 109 works the same way for the account name and EMailPswrd.
            CnfgElcPrm.EMailAccntName((2 * 10)) = ((CByte((MBVariable.MBRdRegBuf((AbsIndx + 109))) And &HFF)))
            CnfgElcPrm.EMailPswrd(0) = ((CByte(((MBVariable.MBRdRegBuf((AbsIndx + 109))) >> 8) And &HFF)))

            ' The bit words at relative 120 to 127 close the block. DirectCast requires the buffer
            ' elements to already be UInt16.
            For ByteVal = 0 To ((16 / 2) - 1)
                CnfgElcPrm.BitParam(ByteVal) = (DirectCast((MBVariable.MBRdRegBuf((AbsIndx + 120 + ByteVal))), UInt16))
            Next

            CfgInitOK = 1
            Return (CfgInitOK)
        Catch MsgBxExcptn As Exception
            If (False) Then
                MsgBox("InitSetCnfgElcPrm() : ---> " + MsgBxExcptn.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function
#End Region

End Class
End Namespace
