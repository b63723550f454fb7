' Keeps pairs of numeric boxes and sliders on the configuration form in step, and reads the
' device's whole configuration into parameter structures. GetDeviceCnfgAll unlocks the device for
' reading and fills MBRdRegBuf through Glb_ReadHoldingRegister. It then runs one InitSet parser
' per parameter block, and each parser checks for a 0xAAAA marker and unpacks a 128-register
' block. The InitGet methods do the reverse: they pack a structure back into MBWrRegBuf at the
' same offsets and store a byte-sum checksum in ChckSumBuf. In every block shown, register 0 holds
' the marker, register 1 the checksum, registers 2 to 119 the parameter data and registers 120 to
' 127 the bit parameters.
Imports System.IO.Ports
Imports System.Media
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    '****************************************************************
    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll

        ' Scroll is raised only by user interaction, not by setting TrackBar.Value in code, so the
        ' numeric box's ValueChanged handler can write the slider back without starting a loop.
        ' While AllEvntEnb is false, the two controls are not mirrored.
        If (AllEvntEnb) Then NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value

    End Sub
    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged

        ' Setting the slider to the value it already has raises nothing, so the round trip through
        ' both handlers stops after one pass. The slider's range must hold every value the numeric
        ' box allows, or the assignment throws.
        If (AllEvntEnb) Then TrckBr_Cnfg_IdlHldOf_Tmr.Value = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value

    End Sub
    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll

        If (AllEvntEnb) Then NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value

    End Sub
    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged

        If (AllEvntEnb) Then TrckBr_Cnfg__GsSlnd_Tmr.Value = NumUpDwn_Cnfg__GsSlnd_Tmr.Value

    End Sub
    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll

        If (AllEvntEnb) Then NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value

    End Sub
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged

        ' Besides the slider, this timer value is copied into NumUpDwn_Cnfg_OvrRnTmr_Fan, so two
        ' numeric boxes and one slider all show the same value.
        If (AllEvntEnb) Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If

    End Sub
    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll

        If (AllEvntEnb) Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            ' This is the same three-way copy as in the ValueChanged handler, started from the
            ' slider. Setting the first numeric box here also raises its ValueChanged handler,
            ' which writes the same value again.
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If

    End Sub
    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged

        If (AllEvntEnb) Then TrckBr_Cnfg_SNTP_RfrshRt.Value = NumUpDwn_Cnfg_SNTP_RfrshRt.Value

    End Sub
    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll

        If (AllEvntEnb) Then NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value

    End Sub
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged

        ' The slider has no negative positions, so the time zone is shifted by 12. For example, a
        ' box value of -3 puts the slider at 9, and +12 puts it at 24.
        If (AllEvntEnb) Then TrckBr_Cnfg_LclTmZn.Value = NumUpDwn_Cnfg_LclTmZn.Value + 12

    End Sub
    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll

        ' This undoes the +12 shift, so slider position 0 maps back to -12 and position 24 to +12.
        If (AllEvntEnb) Then NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12

    End Sub
    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged

        If (AllEvntEnb) Then TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value

    End Sub
    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll

        If (AllEvntEnb) Then NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value

    End Sub
    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged

        If (AllEvntEnb) Then TrckBr_Cnfg_MsgDly_J1939.Value = NumUpDwn_Cnfg_MsgDly_J1939.Value

    End Sub
    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll

        If (AllEvntEnb) Then NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value

    End Sub
    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged

        If (AllEvntEnb) Then TrckBr_Cnfg_SpeedAbs_J1939.Value = NumUpDwn_Cnfg_SpeedAbs_J1939.Value

    End Sub
    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll

        If (AllEvntEnb) Then NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value

    End Sub
    Private Sub NumUpDwn_Cnfg_MainsCTPrm_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_MainsCTPrm.ValueChanged

        If (AllEvntEnb) Then TrckBr_Cnfg_MainsCTPrm.Value = NumUpDwn_Cnfg_MainsCTPrm.Value

    End Sub
    Private Sub TrckBr_Cnfg_MainsCTPrm_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_MainsCTPrm.Scroll

        If (AllEvntEnb) Then NumUpDwn_Cnfg_MainsCTPrm.Value = TrckBr_Cnfg_MainsCTPrm.Value

    End Sub
    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged

        ' The slider holds whole numbers and the box holds one decimal place, so the value is
        ' scaled by 10. For example, 2.5 in the box sets the slider to 25.
        If (AllEvntEnb) Then TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10

    End Sub
    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll

        ' Dividing by 10.0 gives back the one-decimal value, so slider 25 becomes 2.5 in the box.
        If (AllEvntEnb) Then NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10.0

    End Sub
    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged

        If (AllEvntEnb) Then TrckBr_Cnfg_SPNMask_J1939.Value = NumUpDwn_Cnfg_SPNMask_J1939.Value

    End Sub
    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll

        If (AllEvntEnb) Then NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value

    End Sub
    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged

        If (AllEvntEnb) Then TrckBr_Cnfg_FMIMask_J1939.Value = NumUpDwn_Cnfg_FMIMask_J1939.Value

    End Sub
    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll

        If (AllEvntEnb) Then NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value

    End Sub
    '****************************************************************
    Public Function GetDeviceCnfgAll() As Byte
        ' The return value is 1 only when the password unlock, the register read and all 16 block
        ' parsers succeed. On a password failure it returns whatever the unlock call gave, and on
        ' any other failure or exception it returns 0.
        Dim clcltırrslt As Integer, glblrsltcd As Byte
        Try
            glblrsltcd = 0
            clcltırrslt = 0

            ' The first three device-type entries are copied into PrmTypInfo before the read, and
            ' the read-failure branch clears them again.
            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)

            '*******************************************
            glblrsltcd = UnLockDevCnfgRdPassWord()
            '*******************************************
            If (glblrsltcd = 1) Then

                ' The two transport modes call SetMBVars with different second and third
                ' arguments. Only the fixed pair 64 and 30 is described as the total of 7 blocks.
                If (isGSMOverScada) Then ' Parametreleri okumaya başla

                    '*********************************************************************************
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

                    ' MBRdRegBuf is cleared first, so a parser can never see registers left over
                    ' from an earlier read. On a short read, a block's marker register stays 0 and
                    ' fails the 0xAAAA check.
                    SetMBVars(&H80US, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0) '  Min : 1 Max : RegCntToRd

                    TlStrp_ReadState.Text = languageDict("ReadStarted") '"Okunuyor"
                    ' The flag stays False until every block has parsed, so other code can tell a
                    ' finished read from one that is still running or has failed.
                    ReadSequenceSuccesfullyDone = False
                    glblrsltcd = Glb_ReadHoldingRegister()

                Else
                    '*********************************************************************************
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(&H80US, &H40S, &H1E) '  128, 64, 30 : 7 Blok Toplamı
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted") '"Okunuyor"
                    ReadSequenceSuccesfullyDone = False
                    glblrsltcd = Glb_ReadHoldingRegister()
                End If

                ' Each InitSet parser returns 1 on success and 0 on a missing marker or an
                ' exception. Their sum therefore counts the blocks that loaded.
                If (glblrsltcd = 1) Then

                    ' Each parser copies fields out of its own slice of MBRdRegBuf into its own
                    ' structure. Their order does not change the count.
                    clcltırrslt = clcltırrslt + InitSetCnfgPrgPrm() ' Programlama
                    clcltırrslt = clcltırrslt + InitSetCnfgElcPrm() ' Elektrik 
                    clcltırrslt = clcltırrslt + InitSetCnfgEngPrm() ' Motor Cnfg
                    clcltırrslt = clcltırrslt + InitSetCnfgExtrPrm() ' Harici
                    clcltırrslt = clcltırrslt + InitSetCnfgIOPrm() ' Harici IO
                    clcltırrslt = clcltırrslt + InitSetCnfgSnd01Prm() ' Ses 1
                    clcltırrslt = clcltırrslt + InitSetCnfgSnd23Prm() ' Ses 2
                    clcltırrslt = clcltırrslt + InitSetCnfgSnd45Prm() ' Ses 3
                    clcltırrslt = clcltırrslt + InitSetCnfgSnd67Prm() ' Ses 4
                    clcltırrslt = clcltırrslt + InitSetCnfgCommPrm() ' Psk adresleri
                    clcltırrslt = clcltırrslt + InitSetCnfgSynPrm() ' senkronizasyon     
                    clcltırrslt = clcltırrslt + InitSetCnfgInStr1Prm() ' Dijital 1
                    clcltırrslt = clcltırrslt + InitSetCnfgInStr2Prm() ' Dijital 2
                    clcltırrslt = clcltırrslt + InitSetCnfgInStr3Prm() ' Dijital 3
                    clcltırrslt = clcltırrslt + InitSetCnfgInStr4Prm() ' Dijital 4
                    clcltırrslt = clcltırrslt + InitGSMPinNumber()


                    ' All 16 calls must return 1. For example, if only one block lacks its marker
                    ' the sum is 15, so the write buttons stay disabled and the method returns 0.
                    If (clcltırrslt = 16) Then
                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True
                        TlStrp_ReadState.Text = languageDict("ReadDone") '"Okundu"
                        ' The progress bar is closed with the fixed values 64 and 32 in every exit
                        ' path, including the failure and exception branches.
                        SetPrgrssBrVal(False, 64, 32, 1, 0) '  64, 32 : İş miktarını ifade eder
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict("ReadFail") '"Okuma Hatalı"
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' The register read itself succeeded, but glblrsltcd is forced to 0 here
                        ' so the caller sees the failed parse.
                        glblrsltcd = 0
                    End If



                Else

                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False

                    ' Only on a failed register read is the device-type info copied at the start
                    ' wiped, and the write buttons are disabled as well.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail") '"Okuma Hatalı"
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False

                End If

            Else
                ' On a password failure the write buttons keep their earlier state, and glblrsltcd
                ' keeps the unlock call's non-1 value.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail") '"Şifre Hatalı"
                ReadSequenceSuccesfullyDone = False
            End If

            ' The function's return value is set through its name, which VB allows in place of a
            ' Return statement.
            GetDeviceCnfgAll = glblrsltcd

        Catch ex As Exception
            ' If an exception is thrown, the read-state label and progress bar are reset, but the
            ' buttons and ReadSequenceSuccesfullyDone are left as they were.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail") '"Okuma Hatalı"
            GetDeviceCnfgAll = 0
        End Try
    End Function
#Region "CnfgCalibPrm"
    '****************************************************************
    Private Function InitSetCnfgCalibPrm() As Byte
        ' This parses a 128-register block starting at MainBufOfs_Cnfg. That is the same start
        ' offset InitSetCnfgPrgPrm uses, so both parse the same registers into different
        ' structures.
        Dim clcltırrslt As Integer, bufofs As Integer, glblrsltcd As Byte
        Try
            glblrsltcd = 0
            bufofs = 0 + MainBufOfs_Cnfg

            '****************************************************************************
            '-> Init Marker
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(bufofs + 0)
            ' The checksum register is stored as read. No check of it is made here.
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(bufofs + 1)

            ' Without the 0xAAAA marker the method returns 0 before touching any parameter array,
            ' so the structure keeps its old contents apart from the marker and checksum fields.
            If (CnfgCalibPrm.BlockInitMark <> &HAAAAUS) Then
                InitSetCnfgCalibPrm = glblrsltcd
                Exit Function
            End If

            '****************************************************************************
            '-> Double words : Her bir parametede 2 adet register var.
            For clcltırrslt = 0 To 7
                ' Each double word spans two registers with the high word first. For example,
                ' registers 0x0001 and 0x0002 give 1 × 65536 + 2 = 65538. The 8 pairs fill
                ' registers 2 to 17.
                CnfgCalibPrm.DRegParam(clcltırrslt) = (MBRdRegBuf(bufofs + 2 + (clcltırrslt * 2)) * &H10000UI) + MBRdRegBuf(bufofs + 3 + (clcltırrslt * 2))
            Next

            '****************************************************************************
            '-> Single words : Her bir parametede 1 adet register var.
            For clcltırrslt = 0 To 101 ' 102 adet single word yapımız var.
                ' The 102 single words fill registers 18 to 119, directly after the double words.
                CnfgCalibPrm.SRegParam(clcltırrslt) = MBRdRegBuf(bufofs + 18 + clcltırrslt)
            Next

            '****************************************************************************
            '-> Bit wised : 8 bitlik parametre 8 adet register içinde yer alıyor.
            For clcltırrslt = 0 To 7
                ' The 8 bit-parameter registers at 120 to 127 close the block, so the block fills
                ' exactly 128 registers.
                CnfgCalibPrm.BitParam(clcltırrslt) = MBRdRegBuf(bufofs + 120 + clcltırrslt)
            Next
            ' Success is reported only after every field has been copied. An index fault in any
            ' loop goes to the Catch and returns 0.
            glblrsltcd = 1
            InitSetCnfgCalibPrm = glblrsltcd


        Catch ex As Exception
            ' An exception leaves the structure partly updated, since fields copied before the
            ' fault are not rolled back.
            InitSetCnfgCalibPrm = 0
        End Try

    End Function
    Private Function InitGetCnfgCalibPrm() As Byte
        ' This packs CnfgCalibPrm into MBWrRegBuf using the same register layout
        ' InitSetCnfgCalibPrm reads, and puts the block checksum into ChckSumBuf(0).
        Dim clcltırrslt As Integer, bufofs As Integer, glblrsltcd As Byte
        Dim ngflgicd As UInt16
        Try
            glblrsltcd = 0
            bufofs = 0 + MainBufOfs_Cnfg

            '****************************************************************************
            '-> Init  
            MBWrRegBuf(bufofs + 0) = CnfgCalibPrm.BlockInitMark
            ' The checksum register is written as 0 in the outgoing buffer. The computed sum goes
            ' only to ChckSumBuf.
            MBWrRegBuf(bufofs + 1) = 0

            ' The marker register has already been written when this check fails, so a structure
            ' without 0xAAAA still leaves its marker value in MBWrRegBuf.
            If (CnfgCalibPrm.BlockInitMark <> &HAAAAUS) Then
                InitGetCnfgCalibPrm = glblrsltcd
                Exit Function
            End If

            '****************************************************************************
            '-> Double words : Her bir parametede 2 adet register var.
            For clcltırrslt = 0 To 7
                ' The shift right by 16 and the 16-bit masks split each double word back into the
                ' high and low registers. For example, 65538 becomes 0x0001 and 0x0002, the
                ' reverse of the read.
                MBWrRegBuf(bufofs + 2 + (clcltırrslt * 2)) = (CnfgCalibPrm.DRegParam(clcltırrslt) >> 16) And &HFFFFUS ' MSB Kısmı alınmak isteniyor.
                MBWrRegBuf(bufofs + 3 + (clcltırrslt * 2)) = CnfgCalibPrm.DRegParam(clcltırrslt) And &HFFFFUS ' LSB Kısmı alınmak isteniyor.
            Next

            '****************************************************************************
            '-> Single words : Her bir parametede 1 adet register var.
            For clcltırrslt = 0 To 101 ' 102 adet single word yapımız var.
                MBWrRegBuf(bufofs + 18 + clcltırrslt) = CnfgCalibPrm.SRegParam(clcltırrslt)
            Next

            '****************************************************************************
            '-> Bit wised : 8 bitlik parametre 8 adet register içinde yer alıyor.
            For clcltırrslt = 0 To 7
                MBWrRegBuf(bufofs + 120 + clcltırrslt) = CnfgCalibPrm.BitParam(clcltırrslt)
            Next

            '****************************************************************************
            '-> CheckSum
            ngflgicd = 0
            ' The sum covers registers 2 to 0x7F (127), adding the low byte and high byte of each
            ' one and leaving out the marker and checksum registers. Its largest value is 126 × 2
            ' × 255 = 64260, which fits in the UInt16.
            For clcltırrslt = 2 To &H7F
                ngflgicd = ngflgicd + (MBWrRegBuf(bufofs + clcltırrslt) And &HFFUS) + (MBWrRegBuf(bufofs + clcltırrslt) >> 8)
            Next
            ' Index 0 of ChckSumBuf belongs to this block. The programming block uses index 1.
            ChckSumBuf(0) = ngflgicd

            glblrsltcd = 1
            InitGetCnfgCalibPrm = glblrsltcd

        Catch ex As Exception
            InitGetCnfgCalibPrm = 0
        End Try

    End Function
#End Region
#Region "CnfgProgrammingPrm"
    '****************************************************************
    Private Function InitSetCnfgPrgPrm() As Byte
        ' This parses the programming block at MainBufOfs_Cnfg into CnfgPrgPrm. Unlike the
        ' calibration block, it splits the data area into words, a text field and two pairs of
        ' byte strings.
        Dim clcltırrslt As Integer, bufofs As Integer, glblrsltcd As Byte
        Try
            glblrsltcd = 0
            ' The block starts at offset 0 relative to MainBufOfs_Cnfg. The electrical block
            ' follows it, 128 registers later.
            bufofs = 0 + MainBufOfs_Cnfg

            '****************************************************************************
            '-> Init Marker
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(bufofs + 0)
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(bufofs + 1)

            ' If the marker register is not 0xAAAA, the block counts as not loaded and
            ' GetDeviceCnfgAll's total falls short of 16.
            If (CnfgPrgPrm.BlockInitMark <> &HAAAAUS) Then
                InitSetCnfgPrgPrm = glblrsltcd
                Exit Function
            End If

            '****************************************************************************
            '-> Double words : Her bir parametede 2 adet register var.
            For clcltırrslt = 0 To 2
                ' The 3 double words use registers 2 to 7, with the high register first, as in the
                ' calibration block.
                CnfgPrgPrm.DRegParam(clcltırrslt) = (MBRdRegBuf(bufofs + 2 + (clcltırrslt * 2)) * &H10000UI) + MBRdRegBuf(bufofs + 3 + (clcltırrslt * 2))
            Next

            '****************************************************************************
            '-> Single words : Her bir parametede 1 adet register var.
            For clcltırrslt = 0 To 9 ' 10 adet single word yapımız var. 
                ' The 10 single words fill registers 8 to 17.
                CnfgPrgPrm.WRegParam(clcltırrslt) = MBRdRegBuf(bufofs + 8 + clcltırrslt)
            Next

            '****************************************************************************
            '-> Server1 City Name
            For clcltırrslt = 0 To 59 ' 60 adet half word yapımız var. 
                ' The 60 words fill registers 18 to 77 and are copied as whole registers, not
                ' split into bytes.
                CnfgPrgPrm.SRegParam(clcltırrslt) = MBRdRegBuf(bufofs + 18 + clcltırrslt)
            Next

            '****************************************************************************
            '-> Raybaw Sunucu ana Sunucu Adres Server1
            For clcltırrslt = 0 To 9
                ' Two 21-byte strings are packed two bytes per register, low byte first, across
                ' registers 78 to 98. For example, register 0x1234 gives 0x34 to an even index and
                ' 0x12 to the next odd index. Registers 78 to 87 fill indices 0 to 19 of the first
                ' string.
                CnfgPrgPrm.RbwSrvrAddr1((2 * clcltırrslt)) = (MBRdRegBuf(bufofs + 78 + clcltırrslt)) And &HFFUS
                CnfgPrgPrm.RbwSrvrAddr1((2 * clcltırrslt) + 1) = ((MBRdRegBuf(bufofs + 78 + clcltırrslt)) >> 8) And &HFFUS

                ' The second string is shifted by one byte, because its index 0 sits in the high
                ' byte of register 88. Registers 89 to 98 therefore fill its indices 1 to 20.
                CnfgPrgPrm.RbwSrvrAddr2((2 * clcltırrslt) + 1) = (MBRdRegBuf(bufofs + 89 + clcltırrslt)) And &HFFUS
                CnfgPrgPrm.RbwSrvrAddr2((2 * clcltırrslt) + 2) = ((MBRdRegBuf(bufofs + 89 + clcltırrslt)) >> 8) And &HFFUS
            Next
            ' Register 88 is shared: its low byte ends the first string at index 20, and its high
            ' byte starts the second string at index 0.
            CnfgPrgPrm.RbwSrvrAddr1(20) = (MBRdRegBuf(bufofs + 88)) And &HFFUS
            CnfgPrgPrm.RbwSrvrAddr2(0) = ((MBRdRegBuf(bufofs + 88)) >> 8) And &HFFUS


            '****************************************************************************
            '-> SNTP Adres Server1
            For clcltırrslt = 0 To 9
                ' The SNTP strings use the same 21-byte pair layout over registers 99 to 119, with
                ' register 109 shared between the two.
                CnfgPrgPrm.SNTPAddr1((2 * clcltırrslt)) = (MBRdRegBuf(bufofs + 99 + clcltırrslt)) And &HFFUS
                CnfgPrgPrm.SNTPAddr1((2 * clcltırrslt) + 1) = ((MBRdRegBuf(bufofs + 99 + clcltırrslt)) >> 8) And &HFFUS

                CnfgPrgPrm.SNTPAddr2((2 * clcltırrslt) + 1) = (MBRdRegBuf(bufofs + 110 + clcltırrslt)) And &HFFUS
                CnfgPrgPrm.SNTPAddr2((2 * clcltırrslt) + 2) = ((MBRdRegBuf(bufofs + 110 + clcltırrslt)) >> 8) And &HFFUS
            Next
            CnfgPrgPrm.SNTPAddr1(20) = (MBRdRegBuf(bufofs + 109)) And &HFFUS
            CnfgPrgPrm.SNTPAddr2(0) = ((MBRdRegBuf(bufofs + 109)) >> 8) And &HFFUS

            '****************************************************************************
            '-> Bit wised : 8 bitlik parametre 8 adet register içinde yer alıyor.
            For clcltırrslt = 0 To 7
                ' The bit parameters again occupy registers 120 to 127, so every register of the
                ' block has been read.
                CnfgPrgPrm.BitParam(clcltırrslt) = MBRdRegBuf(bufofs + 120 + clcltırrslt)
            Next
            glblrsltcd = 1
            ' The method returns 1 only after all the loops and the shared-register bytes have
            ' been written into CnfgPrgPrm.
            InitSetCnfgPrgPrm = glblrsltcd

        Catch ex As Exception
            InitSetCnfgPrgPrm = 0
        End Try

    End Function
    Private Function InitGetCnfgPrgPrm() As Byte
        ' This packs CnfgPrgPrm back into MBWrRegBuf with the same layout InitSetCnfgPrgPrm reads,
        ' and puts the block checksum into ChckSumBuf(1).
        Dim clcltırrslt As Integer, bufofs As Integer, glblrsltcd As Byte
        Dim ngflgicd As UInt16
        Try
            glblrsltcd = 0
            bufofs = 0 + MainBufOfs_Cnfg

            '****************************************************************************
            '-> Init  
            MBWrRegBuf(bufofs + 0) = CnfgPrgPrm.BlockInitMark
            ' The checksum register is sent as 0, and the computed sum is kept in ChckSumBuf(1).
            MBWrRegBuf(bufofs + 1) = 0

            If (CnfgPrgPrm.BlockInitMark <> &HAAAAUS) Then
                InitGetCnfgPrgPrm = glblrsltcd
                Exit Function
            End If

            '****************************************************************************
            '-> Double words : Her bir parametede 2 adet register var.
            For clcltırrslt = 0 To 2
                ' The double words are split into high and low registers with a shift right by 16
                ' and 16-bit masks, the reverse of the read.
                MBWrRegBuf(bufofs + 2 + (clcltırrslt * 2)) = (CnfgPrgPrm.DRegParam(clcltırrslt) >> 16) And &HFFFFUS ' MSB Kısmı alınmak isteniyor.
                MBWrRegBuf(bufofs + 3 + (clcltırrslt * 2)) = CnfgPrgPrm.DRegParam(clcltırrslt) And &HFFFFUS ' LSB Kısmı alınmak isteniyor.
            Next

            '****************************************************************************
            '-> Single words : Her bir parametede 1 adet register var.
            For clcltırrslt = 0 To 9 ' 10 adet single word yapımız var.
                ' The single words and the 60 text words go back into registers 8 to 77 unchanged.
                MBWrRegBuf(bufofs + 8 + clcltırrslt) = CnfgPrgPrm.WRegParam(clcltırrslt)
            Next

            '****************************************************************************
            '-> Server1 City Name
            For clcltırrslt = 0 To 59 ' 60 adet half word yapımız var. 
                MBWrRegBuf(bufofs + 18 + clcltırrslt) = CnfgPrgPrm.SRegParam(clcltırrslt)
            Next

            '****************************************************************************
            '-> Raybaw Sunucu ana Sunucu Adres Server1
            For clcltırrslt = 0 To 9
                ' The low byte comes from the even string index. The next line adds the odd index
                ' shifted into the high byte, and because the masks keep the two bytes apart, the
                ' addition acts as a bitwise OR.
                MBWrRegBuf(bufofs + 78 + clcltırrslt) = (CnfgPrgPrm.RbwSrvrAddr1((2 * clcltırrslt)) And &HFFUS)
                MBWrRegBuf(bufofs + 78 + clcltırrslt) = MBWrRegBuf(bufofs + 78 + clcltırrslt) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr1((2 * clcltırrslt) + 1)) << 8) And &HFF00US)

                ' The second string is offset by one index, matching the read, so registers 89 to
                ' 98 take its bytes 1 to 20.
                MBWrRegBuf(bufofs + 89 + clcltırrslt) = (CnfgPrgPrm.RbwSrvrAddr2((2 * clcltırrslt) + 1) And &HFFUS)
                MBWrRegBuf(bufofs + 89 + clcltırrslt) = MBWrRegBuf(bufofs + 89 + clcltırrslt) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr2((2 * clcltırrslt) + 2)) << 8) And &HFF00US)

            Next
            ' The shared register 88 is rebuilt from the first string's last byte in the low half
            ' and the second string's first byte in the high half.
            MBWrRegBuf(bufofs + 88) = (CnfgPrgPrm.RbwSrvrAddr1(20) And &HFFUS)
            MBWrRegBuf(bufofs + 88) = MBWrRegBuf(bufofs + 88) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00US)

            '****************************************************************************
            '-> SNTP Adres Server1
            For clcltırrslt = 0 To 9
                ' The SNTP strings are packed the same way across registers 99 to 119, with
                ' register 109 rebuilt from both strings.
                MBWrRegBuf(bufofs + 99 + clcltırrslt) = (CnfgPrgPrm.SNTPAddr1((2 * clcltırrslt)) And &HFFUS)
                MBWrRegBuf(bufofs + 99 + clcltırrslt) = MBWrRegBuf(bufofs + 99 + clcltırrslt) + ((CUShort(CnfgPrgPrm.SNTPAddr1((2 * clcltırrslt) + 1)) << 8) And &HFF00US)

                MBWrRegBuf(bufofs + 110 + clcltırrslt) = (CnfgPrgPrm.SNTPAddr2((2 * clcltırrslt) + 1) And &HFFUS)
                MBWrRegBuf(bufofs + 110 + clcltırrslt) = MBWrRegBuf(bufofs + 110 + clcltırrslt) + ((CUShort(CnfgPrgPrm.SNTPAddr2((2 * clcltırrslt) + 2)) << 8) And &HFF00US)
            Next
            MBWrRegBuf(bufofs + 109) = (CnfgPrgPrm.SNTPAddr1(20) And &HFFUS)
            MBWrRegBuf(bufofs + 109) = MBWrRegBuf(bufofs + 109) + ((CUShort(CnfgPrgPrm.SNTPAddr2(0)) << 8) And &HFF00US)

            '****************************************************************************
            '-> Bit wised : 8 bitlik parametre 8 adet register içinde yer alıyor.
            For clcltırrslt = 0 To 7
                ' The bit parameters are written last, completing all 128 registers before the
                ' checksum loop reads them.
                MBWrRegBuf(bufofs + 120 + clcltırrslt) = CnfgPrgPrm.BitParam(clcltırrslt)
            Next


            '****************************************************************************
            '-> CheckSum
            ngflgicd = 0
            ' The checksum covers the same registers 2 to 127 as the calibration block's, so its
            ' maximum is also 64260.
            For clcltırrslt = 2 To &H7F
                ngflgicd = ngflgicd + (MBWrRegBuf(bufofs + clcltırrslt) And &HFFUS) + (MBWrRegBuf(bufofs + clcltırrslt) >> 8)
            Next
            ' The caller must run this method before using ChckSumBuf(1), because the value is
            ' only computed here.
            ChckSumBuf(1) = ngflgicd

            glblrsltcd = 1
            InitGetCnfgPrgPrm = glblrsltcd

        Catch ex As Exception
            InitGetCnfgPrgPrm = 0
        End Try

    End Function
#End Region
#Region "CnfgElectricPrm"
    '****************************************************************
    Private Function InitSetCnfgElcPrm() As Byte
        ' This parses the electrical block, which starts 128 registers after MainBufOfs_Cnfg and
        ' so directly after the programming block.
        Dim clcltırrslt As Integer, bufofs As Integer, glblrsltcd As Byte
        Try
            glblrsltcd = 0
            ' The 128 offset gives the block its own slice of MBRdRegBuf. Its marker sits at
            ' register 128.
            bufofs = 128 + MainBufOfs_Cnfg

            '****************************************************************************
            '-> Init Marker
            CnfgElcPrm.BlockInitMark = MBRdRegBuf(bufofs + 0)
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(bufofs + 1)

            If (CnfgElcPrm.BlockInitMark <> &HAAAAUS) Then
                InitSetCnfgElcPrm = glblrsltcd
                Exit Function
            End If

            '****************************************************************************
            '-> Double words
            For clcltırrslt = 0 To 15
                ' Here each of the 16 DRegParam entries takes a single register (registers 2 to
                ' 17), unlike the two-register reads in the other blocks.
                CnfgElcPrm.DRegParam(clcltırrslt) = MBRdRegBuf(bufofs + 2 + (clcltırrslt))
            Next

            '****************************************************************************
            '-> Single words : Her bir parametede 1 adet register var.
            For clcltırrslt = 0 To 59 ' 60 adet single word yapımız var.
                ' The 60 single words fill registers 18 to 77.
                CnfgElcPrm.SRegParam(clcltırrslt) = MBRdRegBuf(bufofs + 18 + clcltırrslt)
            Next

            '****************************************************************************
            '-> EMAil için yazılan 3 kutucuk
            For clcltırrslt = 0 To 9
                ' The first server-name string takes its indices 0 to 19 from registers 78 to 87,
                ' low byte first, with the same 21-byte packing as the programming block's address
                ' strings.
                CnfgElcPrm.EMailServerName1((2 * clcltırrslt)) = (MBRdRegBuf(bufofs + 78 + clcltırrslt)) And &HFFUS
                CnfgElcPrm.EMailServerName1((2 * clcltırrslt) + 1) = ((MBRdRegBuf(bufofs + 78 + clcltırrslt)) >> 8) And &HFFUS

                ' The second server-name string is offset by one, so registers 89 to 98 fill its
                ' indices 1 to 20.
                CnfgElcPrm.EMailServerName2((2 * clcltırrslt) + 1) = (MBRdRegBuf(bufofs + 89 + clcltırrslt)) And &HFFUS
                CnfgElcPrm.EMailServerName2((2 * clcltırrslt) + 2) = ((MBRdRegBuf(bufofs + 89 + clcltırrslt)) >> 8) And &HFFUS

                ' The account name takes registers 99 to 108 for its indices 0 to 19.
                CnfgElcPrm.EMailAccntName((2 * clcltırrslt)) = (MBRdRegBuf(bufofs + 99 + clcltırrslt)) And &HFFUS
                CnfgElcPrm.EMailAccntName((2 * clcltırrslt) + 1) = ((MBRdRegBuf(bufofs + 99 + clcltırrslt)) >> 8) And &HFFUS

                CnfgElcPrm.EMailPswrd((2 * clcltırrslt) + 1) = (MBRdRegBuf(bufofs + 110 + clcltırrslt)) And &HFFUS
                CnfgElcPrm.EMailPswrd((2 * clcltırrslt) + 2) = ((MBRdRegBuf(bufofs + 110 + clcltırrslt)) >> 8) And &HFFUS
            Next

            ' Register 88 is shared: its low byte ends the first server name, and its high byte
            ' starts the second.
            CnfgElcPrm.EMailServerName1(20) = (MBRdRegBuf(bufofs + 88)) And &HFFUS
            CnfgElcPrm.EMailServerName2(0) = ((MBRdRegBuf(bufofs + 88)) >> 8) And &HFFUS

            ' Register 109 is shared the same way: its low byte ends the account name, and its
            ' high byte is index 0 of the password.
            CnfgElcPrm.EMailAccntName(20) = (MBRdRegBuf(bufofs + 109)) And &HFFUS
            CnfgElcPrm.EMailPswrd(0) = ((MBRdRegBuf(bufofs + 109)) >> 8) And &HFFUS

            '****************************************************************************
            '-> Bit wised : 8 bitlik parametre 8 adet register içinde yer alıyor.
            For clcltırrslt = 0 To 7
                ' The bit parameters at registers 120 to 127 complete the block.
                CnfgElcPrm.BitParam(clcltırrslt) = MBRdRegBuf(bufofs + 120 + clcltırrslt)
            Next

            ' The method returns 1 only after every field has been copied. The 0 from the
            ' missing-marker or Catch paths makes GetDeviceCnfgAll's total fall short of 16.
            glblrsltcd = 1
            InitSetCnfgElcPrm = glblrsltcd

        Catch ex As Exception
            InitSetCnfgElcPrm = 0
        End Try

    End Function
    '****************************************************************

#End Region

End Class
End Namespace
