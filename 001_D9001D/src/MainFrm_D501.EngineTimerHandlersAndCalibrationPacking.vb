' Keeps each configuration timer's NumericUpDown and TrackBar showing the same value, and converts
' between Modbus holding-register blocks and the configuration parameter structures. Every handler
' pair copies the value one way only, and does nothing while the shared AllEvntEnb flag is false,
' so code that loads values can clear it and set controls without echoes. GetDeviceCnfgAll unlocks
' the device, reads holding registers into MBRdRegBuf, passes that buffer through sixteen InitSet…
' calls, and then enables or disables the write buttons. The InitGet… methods run the other way:
' they fill MBWrRegBuf from a structure and put a byte-sum checksum into ChckSumBuf.
Imports System.IO
Imports Microsoft.VisualBasic.PowerPacks

Namespace D9001D
Partial Public Class MainFrm_D501
    ' ******************************* Configuration
    ' ---> Tab[2] - Configuration --> Input Elements
    ' ---> Tab[2] - Config   --> Program Display
    Private Sub NumUpDwn_Cnfg_BatVltFail_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_BatVltFail_Tmr.ValueChanged
        ' AllEvntEnb is the shared guard, and every handler in this file checks it first.
        ' Convert.ToInt32 rounds a Decimal to the nearest whole number, with halves going to the
        ' even one (2.5 becomes 2). A value outside the TrackBar's Minimum to Maximum throws
        ' ArgumentOutOfRangeException, so both controls need matching ranges.
        If AllEvntEnb Then
            TrckBr_Cnfg_BatVltFail_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_BatVltFail_Tmr.Value)
            ' The value is also mirrored into NumUpDwn_Cnfg_VFlTmr_Bat. Assigning it raises that
            ' control's own ValueChanged event.
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = NumUpDwn_Cnfg_BatVltFail_Tmr.Value    ' value should go to study group variables 
        End If
    End Sub
    ''' <summary>
    ''' Scroll fires only when the user moves the slider, not when code sets TrackBar.Value. The
    ''' ValueChanged handler above therefore never re-enters this handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_BatVltFail_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_BatVltFail_Tmr.Scroll
        If AllEvntEnb Then
            ' Setting the NumericUpDown raises its ValueChanged event, which writes the same
            ' integer back to the TrackBar. That write changes nothing, so the exchange ends after
            ' one round.
            NumUpDwn_Cnfg_BatVltFail_Tmr.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value
            NumUpDwn_Cnfg_VFlTmr_Bat.Value = TrckBr_Cnfg_BatVltFail_Tmr.Value    ' value should go to study group variables 
        End If
    End Sub
    ' ---> Tab[2] - Config   --> Engine Display
    Private Sub NumUpDwn_Cnfg_RpmFail_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_RpmFail_Tmr.ValueChanged
        If AllEvntEnb Then
            ' The RPM fail timer follows the same pattern as the battery pair: slider first, then
            ' the mirror control NumUpDwn_Cnfg_FlTmr_Rpm.
            TrckBr_Cnfg_RpmFail_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_RpmFail_Tmr.Value)
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = NumUpDwn_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_RpmFail_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_RpmFail_Tmr.Scroll
        If AllEvntEnb Then
            ' The mirror is fed from the TrackBar here, so both copies hold the whole number shown
            ' by the slider.
            NumUpDwn_Cnfg_RpmFail_Tmr.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
            NumUpDwn_Cnfg_FlTmr_Rpm.Value = TrckBr_Cnfg_RpmFail_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FlWait_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_FlWait_Tmr.ValueChanged
        If AllEvntEnb Then
            ' This pair has no mirror control. Only its own NumericUpDown and TrackBar are kept
            ' equal.
            TrckBr_Cnfg_FlWait_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_FlWait_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FlWait_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_FlWait_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FlWait_Tmr.Value = TrckBr_Cnfg_FlWait_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_Prht_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_Prht_Tmr.ValueChanged
        If AllEvntEnb Then
            ' This pair is plain: no scaling and no mirror.
            TrckBr_Cnfg_Prht_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Prht_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Prht_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_Prht_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Prht_Tmr.Value = TrckBr_Cnfg_Prht_Tmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_Crnk_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_Crnk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Crnk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Crnk_Tmr.Value)
            ' The crank timer is also copied to NumUpDwn_Cnfg_Tmr_Crnk, so that control changes
            ' whenever either input here changes.
            NumUpDwn_Cnfg_Tmr_Crnk.Value = NumUpDwn_Cnfg_Crnk_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Crnk_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_Crnk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Crnk_Tmr.Value = TrckBr_Cnfg_Crnk_Tmr.Value
            NumUpDwn_Cnfg_Tmr_Crnk.Value = TrckBr_Cnfg_Crnk_Tmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_WtSqCrnk_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_WtSqCrnk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_WtSqCrnk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value)
            ' The wait timer is also mirrored, into NumUpDwn_Cnfg_RestTmr_Crnk, from both the spin
            ' box and the slider.
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_WtSqCrnk_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_WtSqCrnk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_WtSqCrnk_Tmr.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
            NumUpDwn_Cnfg_RestTmr_Crnk.Value = TrckBr_Cnfg_WtSqCrnk_Tmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_EngHt_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_EngHt_Tmr.ValueChanged
        If AllEvntEnb Then
            ' This is a plain two-way pair. The TrackBar takes the rounded integer of the spin box
            ' value.
            TrckBr_Cnfg_EngHt_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_EngHt_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_EngHt_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_EngHt_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_EngHt_Tmr.Value = TrckBr_Cnfg_EngHt_Tmr.Value
        End If
    End Sub
    Private Sub NumUpDwn_Cnfg_ColDwn_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_ColDwn_Tmr.ValueChanged
        If AllEvntEnb Then
            ' This is a plain pair with no mirror. Values that only the spin box can reach throw
            ' when they are copied to the slider.
            TrckBr_Cnfg_ColDwn_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_ColDwn_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ColDwn_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_ColDwn_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ColDwn_Tmr.Value = TrckBr_Cnfg_ColDwn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StpSlnd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_StpSlnd_Tmr.ValueChanged
        If AllEvntEnb Then
            ' This pair has the same plain pattern: the spin box drives the slider, and the
            ' slider's Scroll event drives the spin box.
            TrckBr_Cnfg_StpSlnd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_StpSlnd_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StpSlnd_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_StpSlnd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_StpSlnd_Tmr.Value = TrckBr_Cnfg_StpSlnd_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_Chk_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_Chk_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_Chk_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_Chk_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Chk_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_Chk_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_Chk_Tmr.Value = TrckBr_Cnfg_Chk_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_IdlSpd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_IdlSpd_Tmr.ValueChanged
        If AllEvntEnb Then
            ' The idle speed timer pair has no mirror control.
            TrckBr_Cnfg_IdlSpd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpd_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlHldOf_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_IdlHldOf_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub


    ''' <summary>
    ''' The control names carry a double underscore and must match the designer names exactly, or
    ''' the Handles clause will not compile.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg__GsSlnd_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub
    ' ---> Tab[2] - Config   --> Cooling Fan Display
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged
        If AllEvntEnb Then
            ' The fan overrun timer is mirrored into NumUpDwn_Cnfg_OvrRnTmr_Fan, in the same way
            ' as the battery and RPM timers.
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value)
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub
    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub
    ' ---> Tab[2] - Config   --> Time Zone Display
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_LclTmZn.ValueChanged
        ' In the other direction, an offset of -5 puts the slider at position 7 and +12 puts it at
        ' 24.
        If AllEvntEnb Then
            ' +12 to get slider in right range
            TrckBr_Cnfg_LclTmZn.Value = Convert.ToInt32(NumUpDwn_Cnfg_LclTmZn.Value + 12)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_LclTmZn.Scroll
        ' Slider position 14 maps back to offset +2. The two handlers' offsets must stay equal and
        ' opposite, or the controls will drift apart on every exchange.
        If AllEvntEnb Then
            ' -12 for corectnes
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
        End If
    End Sub
    ' ---> Tab[2] - Config   --> CAN Communication Display
    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged
        If AllEvntEnb Then
            ' The start request timeout pair is plain, with no scaling.
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub
    ' ---> Tab[2] - Config   --> J1939 Message Display
    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged
        If AllEvntEnb Then
            ' The J1939 message delay pair copies values one to one.
            TrckBr_Cnfg_MsgDly_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_MsgDly_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_MsgDly_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged
        If AllEvntEnb Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SpeedAbs_J1939.Value)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_SpeedAbs_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
          Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged
        If AllEvntEnb Then
            ' The spin box carries one decimal place, but the TrackBar holds only integers, so the
            ' value is scaled by 10. For example, 2.5 becomes position 25. Finer values are
            ' rounded, with halves going to even: 2.55 gives 25.5, which becomes 26, while 2.45
            ' gives 24.5, which becomes 24.
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = Convert.ToInt32(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10)
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) _
          Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll
        If AllEvntEnb Then
            ' In VB, dividing an Integer by an Integer with / yields a Double, so position 25
            ' gives 2.5, not 2. That Double is then converted to the Decimal Value.
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If AllEvntEnb Then
            ' The SPN mask pair is copied one to one. Its range is set by the designer properties
            ' of both controls.
            TrckBr_Cnfg_SPNMask_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SPNMask_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_SPNMask_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value
        End If
    End Sub


    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If AllEvntEnb Then
            ' The FMI mask pair uses the same unscaled copy as the SPN mask pair.
            TrckBr_Cnfg_FMIMask_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_FMIMask_J1939.Value)
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TrckBr_Cnfg_FMIMask_J1939.Scroll
        If AllEvntEnb Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value
        End If
    End Sub
#Region "GET DEVICE parameters"

    ''' <summary>
    ''' Reads the full configuration from the device and decodes it into the parameter structures.
    ''' It returns 1 only when the unlock succeeds, the register read succeeds and all sixteen
    ''' blocks decode. The write buttons are enabled only on that path, so nothing can be written to
    ''' the device or a file from a partial read.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte
        ' ******************************************************************
        ' ---> Get Configuration 
        ' ******************************************************************
        Try
            ' RdSucssflg is reused for three results in turn: the unlock, the register read, and
            ' finally the outcome of decoding.
            Dim RdSucssflg As Byte = 0
            Dim NoOfRdErr As Integer = 0

            ' The device type is copied into PrmTypInfo before the read. A failed unlock or
            ' register read clears it again.
            PrmTypInfo(0) = DevTypInfo(0)
            ' The three device type bytes are kept in PrmTypInfo, unless a later failure clears
            ' that array.
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)
            ' ---> Unlock write password
            RdSucssflg = UnLockDevCnfgRdPassWord()
            ' Anything other than 1 from the unlock skips the read entirely and goes to the
            ' PasswordFail branch.
            If RdSucssflg = 1 Then
                ' The GSM path passes MBPollTimeMin and HarmChnIxMax to SetMBVars, while the
                ' direct path passes the fixed values &H40 and &H1E. The same pair goes to
                ' SetPrgrssBrVal in each branch, so the progress bar matches the request.
                If isGSMOverScada Then
                    ' Clears the buffer
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    ' Clearing MBRdRegBuf first means a short or failed read leaves zeros. That
                    ' way a block's &HAAAA init mark cannot survive from an earlier read.
                    SetMBVars(&H80, MBPollTimeMin, HarmChnIxMax) ' Set Modbus Global Vars

                    ' Set Progress Bar
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)

                    ' *************************************************************
                    ' Write Variables to Serial port
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' ReadSequenceSuccesfullyDone is cleared before the read starts. It is set
                    ' back to True only after every block has decoded.
                    ReadSequenceSuccesfullyDone = False
                    RdSucssflg = Glb_ReadHoldingRegister()
                Else
                    ' Clears the buffer
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    ' These fixed arguments must stay identical to those in the following
                    ' SetPrgrssBrVal call.
                    SetMBVars(&H80, &H40, &H1E) ' Set Modbus Global Vars
                    ' Set Progress Bar
                    SetPrgrssBrVal(True, &H40, &H1E, 1, 0)

                    ' *************************************************************
                    ' Write Variables to Serial port
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    RdSucssflg = Glb_ReadHoldingRegister()
                End If

                ' *************************************************************
                ' ---> Set All Receive Values 
                If RdSucssflg = 1 Then
                    ' *************************************************************
                    ' Store Receive values
                    NoOfRdErr += InitSetCnfgPrgPrm()
                    ' ********************************************************* Elcom Group
                    NoOfRdErr += InitSetCnfgElcPrm()
                    ' ********************************************************* Engine Group
                    NoOfRdErr += InitSetCnfgEngPrm()
                    ' ********************************************************* Extremal Group
                    NoOfRdErr += InitSetCnfgExtrPrm()
                    ' ********************************************************* I/O 
                    NoOfRdErr += InitSetCnfgIOPrm()
                    ' *********************************************************  Send 0,1 Bytes
                    NoOfRdErr += InitSetCnfgSnd01Prm()
                    ' *********************************************************  Send 2,3 Bytes
                    NoOfRdErr += InitSetCnfgSnd23Prm()
                    ' *********************************************************  Send 4,5 Bytes
                    NoOfRdErr += InitSetCnfgSnd45Prm()
                    ' *********************************************************  Send 6,7 Bytes
                    NoOfRdErr += InitSetCnfgSnd67Prm()
                    ' *********************************************************  Comm Group
                    NoOfRdErr += InitSetCnfgCommPrm()
                    ' ********************************************************* Synchronization
                    NoOfRdErr += InitSetCnfgSynPrm()
                    ' ********************************************************* In Stream 1
                    NoOfRdErr += InitSetCnfgInStr1Prm()
                    ' ********************************************************* In Stream 2
                    NoOfRdErr += InitSetCnfgInStr2Prm()
                    ' ********************************************************* In Stream 3
                    NoOfRdErr += InitSetCnfgInStr3Prm()
                    ' ********************************************************* In Stream 4
                    NoOfRdErr += InitSetCnfgInStr4Prm()
                    ' ********************************************************* GSM PIN number 
                    NoOfRdErr += InitGSMPinNumber()
                    ' Each InitSet… call adds its returned flag to NoOfRdErr, so the variable
                    ' counts successes. InitSetCnfgPrgPrm, for example, returns 1 on success and 0
                    ' on a bad mark or an exception. With such flags the total reaches 16 only
                    ' when all sixteen blocks succeed: fifteen good blocks give 15 and the read
                    ' fails.
                    If NoOfRdErr = 16 Then
                        ' Enable Write button
                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True
                        TlStrp_ReadState.Text = languageDict("ReadDone")
                        ' Every exit path, including the catch, calls SetPrgrssBrVal with False.
                        ' The start of the read called it with True.
                        SetPrgrssBrVal(False, &H40, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, &H40, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' Forcing RdSucssflg to 0 makes the caller see a failure even though the
                        ' register read itself returned 1. PrmTypInfo keeps the device type in
                        ' this branch.
                        RdSucssflg = 0
                    End If
                Else
                    ' When the register read itself fails, PrmTypInfo is also cleared. The
                    ' decode-failure branch above does not clear it.
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, &H40, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If
            Else
                ' When the unlock fails, the unlock's own result is returned unchanged, and the
                ' write buttons are left as they were.
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                SetPrgrssBrVal(False, &H40, 32, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If
            Return RdSucssflg
        Catch ex As Exception
            ' ShowExeptionMsgBox is a local False, so no message box appears. The catch resets the
            ' progress bar, PrmTypInfo and the status text, then returns 0. It leaves the write
            ' buttons and ReadSequenceSuccesfullyDone as they were when the exception occurred.
            Dim ShowExeptionMsgBox As Boolean = False
            If ShowExeptionMsgBox Then
                MsgBox("GetDeviceCnfgAll() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, &H40, 32, 1, 0)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            TlStrp_ReadState.Text = languageDict("ReadFail")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Decodes the calibration block from MBRdRegBuf, starting at register 0. Register 0 holds the
    ''' init mark and register 1 the block checksum. Registers 2 to 17 hold eight 32-bit values, 18
    ''' to 119 hold 102 single registers, and 120 to 127 hold eight bit-parameter registers. It
    ''' returns 1 on success and 0 otherwise.
    ''' </summary>
    Private Function InitSetCnfgCalibPrm() As Byte
        ' *************************************************************
        Try
            Dim SetCnfgCalibPrmFlg As Byte = 0

            Dim n As Integer
            Dim IndexStart As Integer = 0
            ' *************************************************************
            ' ---> Store Receive Values
            ' *************************************************************
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(IndexStart + 0)
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(IndexStart + 1)
            ' The mark and checksum have already been stored at this point. On a mark other than
            ' &HAAAA, DRegParam, SRegParam and BitParam keep their previous values and the method
            ' returns 0.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then
                Return SetCnfgCalibPrmFlg
            End If
            For n = 0 To 7
                ' The high word comes first. For example, registers &H0001 and &H86A0 give
                ' &H186A0, which is 100000. Multiplying by &H10000UI keeps the arithmetic
                ' unsigned.
                CnfgCalibPrm.DRegParam(n) = CType(MBRdRegBuf(IndexStart + 2 + n * 2) * &H10000UI + _
                                             MBRdRegBuf(IndexStart + 3 + n * 2), UInt32)
            Next
            For n = 0 To 101
                ' SRegParam takes the 102 registers 18 to 119 one to one, with no byte splitting.
                CnfgCalibPrm.SRegParam(n) = MBRdRegBuf(IndexStart + 18 + n)
            Next
            For n = 0 To 7
                ' BitParam fills the last eight registers, 120 to 127, which completes the
                ' 128-register block.
                CnfgCalibPrm.BitParam(n) = MBRdRegBuf(IndexStart + 120 + n)
            Next
            SetCnfgCalibPrmFlg = 1
            Return SetCnfgCalibPrmFlg
        Catch ex As Exception
            Dim ShowExeptionMsgBox As Boolean = False
            If ShowExeptionMsgBox Then
                MsgBox("InitSetCnfgCalibPrm()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgCalibPrm into MBWrRegBuf using the same register layout that InitSetCnfgCalibPrm
    ''' reads. It then stores the block checksum in ChckSumBuf(0) rather than in register 1, and
    ''' returns 1 on success and 0 otherwise.
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte
        ' *************************************************************
        Try
            Dim GetCnfgCalibPrmFlg As Byte = 0
            Dim ChkSum As UInt16
            Dim n As Integer
            Dim IndexStart As Integer = 0

            ' *************************************************************
            ' ---> Prepare Write Values
            ' *************************************************************

            MBWrRegBuf(IndexStart + 0) = CnfgCalibPrm.BlockInitMark
            ' Register 1 is written as 0, because the checksum goes into ChckSumBuf instead.
            MBWrRegBuf(IndexStart + 1) = 0

            ' Registers 0 and 1 are already written when this check fails. The rest of MBWrRegBuf
            ' keeps whatever an earlier block left there.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then
                Return GetCnfgCalibPrmFlg
            End If

            For n = 0 To 7
                ' The shift binds tighter than And, so this is (value >> 16) And &HFFFF. For
                ' example, 100000 splits into &H0001 here and &H86A0 on the next line.
                MBWrRegBuf(IndexStart + 2 + n * 2) = CnfgCalibPrm.DRegParam(n) >> 16 And &HFFFF
                MBWrRegBuf(IndexStart + 3 + n * 2) = CnfgCalibPrm.DRegParam(n) And &HFFFF
            Next

            For n = 0 To 101
                MBWrRegBuf(IndexStart + 18 + n) = CnfgCalibPrm.SRegParam(n)
            Next

            For n = 0 To 7
                MBWrRegBuf(IndexStart + 120 + n) = CnfgCalibPrm.BitParam(n)
            Next
            ' *************************************************************
            ' ---> Calculate and write CheckSum
            ' *************************************************************
            ChkSum = 0
            ' The checksum adds the low and high bytes of registers 2 to 127. For example, &H1234
            ' contributes &H34 + &H12, which is 70. The largest possible total is 126 × 2 × 255 =
            ' 64260, which is below 65535, so the checked UInt16 addition cannot overflow.
            For n = 2 To &H7F
                ChkSum += MBWrRegBuf(IndexStart + n) And &HFF
                ChkSum += MBWrRegBuf(IndexStart + n) >> 8
            Next
            ' Slot 0 of ChckSumBuf belongs to the calibration block. The program block uses slot
            ' 1.
            ChckSumBuf(0) = ChkSum

            ' *************************************************************
            ' Return ---> TRUE
            GetCnfgCalibPrmFlg = 1
            Return GetCnfgCalibPrmFlg

        Catch ex As Exception
            Dim ShowExeptionMsgBox As Boolean = False
            If ShowExeptionMsgBox Then
                MsgBox("InitGetCnfgCalibPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Decodes the program block from MBRdRegBuf. It uses three 32-bit values at registers 2 to 7,
    ''' ten registers at 8 to 17, sixty at 18 to 77, two 21-byte server addresses packed into
    ''' registers 78 to 98, and bit parameters at 120 to 127. Registers 99 to 119 are not read.
    ''' </summary>
    Private Function InitSetCnfgPrgPrm() As Byte
        Try
            Dim SetCnfgPrgPrmFlg As Byte = 0

            Dim n As Integer
            Dim IndexStart As Integer = 0
            ' *************************************************************
            ' ---> Store Receive Values
            ' *************************************************************
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(IndexStart + 0)
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(IndexStart + 1)

            ' A missing &HAAAA mark returns 0 and leaves the parameter arrays holding their
            ' earlier contents. This failure adds nothing to NoOfRdErr in GetDeviceCnfgAll.
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then
                Return SetCnfgPrgPrmFlg
            End If

            ' *************************************************************
            ' ---> DRegParam
            For n = 0 To 2
                ' Each of the three values is the high word times &H10000 plus the low word, taken
                ' from registers 2+2n and 3+2n.
                CnfgPrgPrm.DRegParam(n) = CType(MBRdRegBuf(IndexStart + 2 + n * 2) * &H10000UI + _
                                        MBRdRegBuf(IndexStart + 3 + n * 2), UInt32)
            Next
            ' *************************************************************
            ' ---> WRegParam
            For n = 0 To 9
                ' WRegParam sits between the 32-bit values and SRegParam, in registers 8 to 17.
                CnfgPrgPrm.WRegParam(n) = MBRdRegBuf(IndexStart + 8 + n)
            Next
            ' *************************************************************
            ' ---> SRegParam
            For n = 0 To 59
                CnfgPrgPrm.SRegParam(n) = MBRdRegBuf(IndexStart + 18 + n)
            Next
            ' *************************************************************
            ' ---> RbwSrvrAddr
            For n = 0 To 9
                ' Each register holds two bytes, low byte first. For example, register 78 = &H4241
                ' gives RbwSrvrAddr1(0) = &H41 and RbwSrvrAddr1(1) = &H42. So registers 78 to 87
                ' fill bytes 0 to 19.
                CnfgPrgPrm.RbwSrvrAddr1(2 * n) = MBRdRegBuf(IndexStart + 78 + n) And &HFF
                CnfgPrgPrm.RbwSrvrAddr1(2 * n + 1) = (MBRdRegBuf(IndexStart + 78 + n) >> 8) And &HFF

                ' The second address is shifted by one byte, so registers 89 to 98 fill
                ' RbwSrvrAddr2 bytes 1 to 20.
                CnfgPrgPrm.RbwSrvrAddr2(2 * n + 1) = MBRdRegBuf(IndexStart + 89 + n) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2(2 * n + 2) = (MBRdRegBuf(IndexStart + 89 + n) >> 8) And &HFF

            Next
            ' Register 88 is shared between the two addresses. Its low byte ends the first address
            ' and its high byte starts the second, which gives each address 21 bytes.
            CnfgPrgPrm.RbwSrvrAddr1(20) = MBRdRegBuf(IndexStart + 88) And &HFF
            CnfgPrgPrm.RbwSrvrAddr2(0) = (MBRdRegBuf(IndexStart + 88) >> 8) And &HFF

            ' *************************************************************
            ' ---> BitParam
            For n = 0 To 7
                ' BitParam takes registers 120 to 127, the same positions the calibration block
                ' uses.
                CnfgPrgPrm.BitParam(n) = MBRdRegBuf(IndexStart + 120 + n)
            Next

            SetCnfgPrgPrmFlg = 1
            Return SetCnfgPrgPrmFlg
        Catch ex As Exception
            Dim ShowExeptionMsgBox As Boolean = False
            If ShowExeptionMsgBox Then
                MsgBox("InitSetCnfgPrgPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgPrgPrm into MBWrRegBuf, mirroring exactly the layout that InitSetCnfgPrgPrm reads.
    ''' It stores the byte-sum checksum in ChckSumBuf(1). Registers 99 to 119 are not written here,
    ''' so they keep whatever the buffer already held, and they still count in the checksum.
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte
        Try
            Dim GetCnfgPrgPrmFlg As Byte = 0

            Dim ChkSum As UInt16
            Dim n As Integer
            Dim IndexStart As Integer = 0

            ' *************************************************************
            ' ---> Prepare Write Values
            '   ========================================================================================
            '   =============================       DREG_Prg_Parameters          =======================
            '   ========================================================================================
            ' *************************************************************

            MBWrRegBuf(IndexStart + 0) = CnfgPrgPrm.BlockInitMark
            MBWrRegBuf(IndexStart + 1) = 0
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then
                Return GetCnfgPrgPrmFlg
            End If

            ' *************************************************************
            ' ---> DRegParam
            For n = 0 To 2
                ' Each 32-bit value is split into its high word, masked to 16 bits, and then its
                ' low word in the next register.
                MBWrRegBuf(IndexStart + 2 + n * 2) = CnfgPrgPrm.DRegParam(n) >> 16 And &HFFFF
                MBWrRegBuf(IndexStart + 3 + n * 2) = CnfgPrgPrm.DRegParam(n) And &HFFFF
            Next
            ' *************************************************************
            ' ---> WRegParam
            For n = 0 To 9
                ' Access Centre suport number
                MBWrRegBuf(IndexStart + 8 + n) = CnfgPrgPrm.WRegParam(n)
            Next

            ' *************************************************************
            ' ---> SRegParam
            For n = 0 To 59
                MBWrRegBuf(IndexStart + 18 + n) = CnfgPrgPrm.SRegParam(n)
            Next
            ' *************************************************************
            ' ---> RbwSrvrAddr
            For n = 0 To 9
                ' Two bytes are rebuilt into one register, low byte first. For example, the bytes
                ' &H41 and &H42 give &H0041 + &H4200 = &H4241, which InitSetCnfgPrgPrm splits back
                ' into the same two bytes.
                MBWrRegBuf(IndexStart + 78 + n) = CnfgPrgPrm.RbwSrvrAddr1(2 * n) And &HFF
                MBWrRegBuf(IndexStart + 78 + n) += CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * n + 1)) << 8 And &HFF00

                ' The second address is read from byte 1 onward, to match the one-byte shift used
                ' when decoding.
                MBWrRegBuf(IndexStart + 89 + n) = CnfgPrgPrm.RbwSrvrAddr2(2 * n + 1) And &HFF
                MBWrRegBuf(IndexStart + 89 + n) += CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * n + 2)) << 8 And &HFF00
            Next
            ' Register 88 is packed from the last byte of the first address and the first byte of
            ' the second, the reverse of the shared-register split in the decoder.
            MBWrRegBuf(IndexStart + 88) = CnfgPrgPrm.RbwSrvrAddr1(20) And &HFF
            MBWrRegBuf(IndexStart + 88) += CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8 And &HFF00

            ' *************************************************************
            ' ---> BitParam
            For n = 0 To 7
                ' BitParam is copied one to one into registers 120 to 127.
                MBWrRegBuf(IndexStart + 120 + n) = CnfgPrgPrm.BitParam(n)
            Next
            ' *************************************************************
            ' ---> Calculate and write CheckSum
            ' *************************************************************
            ChkSum = 0
            ' The checksum sums the same bytes as in the calibration block, over registers 2 to
            ' 127. Its maximum of 64260 still fits in UInt16.
            For n = 2 To &H7F
                ChkSum += MBWrRegBuf(IndexStart + n) And &HFF
                ChkSum += MBWrRegBuf(IndexStart + n) >> 8
            Next
            ' Slot 1 of ChckSumBuf holds the program block's checksum, next to the calibration
            ' checksum in slot 0.
            ChckSumBuf(1) = ChkSum
            ' *************************************************************
            ' Return ---> TRUE
            GetCnfgPrgPrmFlg = 1
            Return GetCnfgPrgPrmFlg

        Catch ex As Exception
            Dim ShowExeptionMsgBox As Boolean = False
            If ShowExeptionMsgBox Then
                MsgBox("InitGetCnfgPrgPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

#End Region

End Class
End Namespace
