' Keeps each configuration value's numeric box and track bar showing the same value, runs the full
' configuration read from the device, and converts 128-register blocks between the Modbus buffers
' and the configuration structures. The shared flag AllEvntEnb decides whether the sync handlers
' act. GetDeviceCnfgAll first unlocks the device, then clears MBRdRegBuf, fills it through
' Glb_ReadHoldingRegister, and passes it to the InitSet functions, which unpack fixed register
' offsets into their structures. The InitGet functions do the reverse into MBWrRegBuf and store a
' byte-sum checksum per block in ChckSumBuf.
Imports System.IO.Ports
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks


Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "   Form Controls Events "

    '===================================================================================================
    '                                       FORM CONTROLS EVENTS
    '===================================================================================================


    Private Sub TrckBr_Cnfg_IdlSpd_Tmr_Scroll(ByVal sender As System.Object,
                                         ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpd_Tmr.Scroll
        ' Every handler in this region acts only while AllEvntEnb is True. This lets the form load
        ' values into both controls without each assignment echoing into its partner. A track
        ' bar's Scroll event fires only on user action, so setting TrckBr.Value from a
        ' ValueChanged handler cannot trigger the opposite handler and start a loop.
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_IdlSpd_Tmr.Value = TrckBr_Cnfg_IdlSpd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Numeric-to-track-bar half of the pair; the matching Scroll handler below handles the other
    ''' direction.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlHldOf_Tmr_ValueChanged(ByVal sender As System.Object,
                                                       ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlHldOf_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_IdlHldOf_Tmr.Value = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_IdlHldOf_Tmr_Scroll(ByVal sender As System.Object,
                                                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlHldOf_Tmr.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_IdlHldOf_Tmr.Value = TrckBr_Cnfg_IdlHldOf_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg__GsSlnd_Tmr_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg__GsSlnd_Tmr.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg__GsSlnd_Tmr.Value = NumUpDwn_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Setting the numeric box here raises its ValueChanged handler, which writes the same value
    ''' back to the track bar. Because the value is equal, nothing changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg__GsSlnd_Tmr_Scroll(ByVal sender As System.Object,
                                            ByVal e As System.EventArgs) Handles TrckBr_Cnfg__GsSlnd_Tmr.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg__GsSlnd_Tmr.Value = TrckBr_Cnfg__GsSlnd_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Besides its own track bar, this value is also copied into NumUpDwn_Cnfg_OvrRnTmr_Fan, so the
    ''' two numeric boxes always show the same timer.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_ColFnOvrRn_Tmr_ValueChanged(ByVal sender As System.Object,
                                                          ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_ColFnOvrRn_Tmr.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_ColFnOvrRn_Tmr.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_ColFnOvrRn_Tmr_Scroll(ByVal sender As System.Object,
                                                  ByVal e As System.EventArgs) Handles TrckBr_Cnfg_ColFnOvrRn_Tmr.Scroll

        ' Both the box and the fan overrun box take the track bar value, keeping all three
        ' controls equal.
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_ColFnOvrRn_Tmr.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
            NumUpDwn_Cnfg_OvrRnTmr_Fan.Value = TrckBr_Cnfg_ColFnOvrRn_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SNTP_RfrshRt_ValueChanged(ByVal sender As System.Object,
                                                        ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SNTP_RfrshRt.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_SNTP_RfrshRt.Value = NumUpDwn_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SNTP_RfrshRt_Scroll(ByVal sender As System.Object,
                                                ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SNTP_RfrshRt.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_SNTP_RfrshRt.Value = TrckBr_Cnfg_SNTP_RfrshRt.Value
        End If
    End Sub

    ''' <summary>
    ''' The track bar holds the zone offset shifted by +12. A numeric value of -3 gives track bar
    ''' position 9, and 0 gives 12.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_LclTmZn_ValueChanged(ByVal sender As System.Object,
                                                    ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_LclTmZn.Value = NumUpDwn_Cnfg_LclTmZn.Value + 12
        End If
    End Sub

    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As System.Object,
                                           ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        ' Reverses the +12 shift: track bar position 15 shows +3 in the numeric box, and 0 shows
        ' -12.
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value - 12
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_StrtReqTmOut_Tmr_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_StrtReqTmOut_Tmr.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_StrtReqTmOut_Tmr.Value = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_StrtReqTmOut_Tmr_Scroll(ByVal sender As System.Object,
                                                        ByVal e As System.EventArgs) Handles TrckBr_Cnfg_StrtReqTmOut_Tmr.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value = TrckBr_Cnfg_StrtReqTmOut_Tmr.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_MsgDly_J1939.Value = NumUpDwn_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(ByVal sender As System.Object,
                                                        ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = NumUpDwn_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(ByVal sender As System.Object,
                                                        ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_MainsCTPrm_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MainsCTPrm.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_MainsCTPrm.Value = NumUpDwn_Cnfg_MainsCTPrm.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_MainsCTPrm_Scroll(ByVal sender As System.Object,
                                              ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MainsCTPrm.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_MainsCTPrm.Value = TrckBr_Cnfg_MainsCTPrm.Value
        End If
    End Sub

    ''' <summary>
    ''' The track bar works in tenths of the numeric value. A box value of 2.5 sets the track bar to
    ''' 25. Because TrackBar.Value is an integer, any finer fraction is rounded by the implicit
    ''' conversion.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged

        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10
        End If
    End Sub

    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(ByVal sender As System.Object,
                                                        ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll

        ' Divides by 10 to return to the box's unit: track bar 37 shows 3.7.
        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(ByVal sender As System.Object,
                                                    ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_SPNMask_J1939.Value = NumUpDwn_Cnfg_SPNMask_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_Cnfg_FMIMask_J1939.Value = NumUpDwn_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(ByVal sender As System.Object,
                                                      ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll

        If (AllEvntEnb = True) Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value
        End If
    End Sub

#End Region

#Region "    Read All     "

    '===================================================================================================
    '                         Device READ ALL Function
    '     Define Device Read  Data Struct                Refer to <Included Modules> Define Structs
    '===================================================================================================

    Public Function GetDeviceCnfgAll() As Byte

        ' Returns 1 only when the unlock, the register read and all sixteen block parses succeed,
        ' and 0 otherwise, including when an exception is caught.
        Try

            Dim RdResult As Byte = 0
            Dim RdCntr As Integer = 0

            ' Copies the first three DevTypInfo entries into PrmTypInfo before reading. They are
            ' cleared again at the register-read failure branch below.
            PrmTypInfo(0) = DevTypInfo(0)
            PrmTypInfo(1) = DevTypInfo(1)
            PrmTypInfo(2) = DevTypInfo(2)

            ' The unlock must return 1 before any register is requested. Any other result skips
            ' the read and reports PasswordFail.
            RdResult = UnLockDevCnfgRdPassWord()

            '<><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><><>
            'Read Command Set Registers
            If RdResult = 1 Then
                ' The two branches differ only in the arguments given to SetMBVars and
                ' SetPrgrssBrVal. The GSM-over-SCADA path uses MBPollTimeMin and HarmChnIxMax
                ' where the direct path uses 64 and 30.
                If isGSMOverScada Then
                    ' Zeroing the buffer first means a block the read did not fill has init mark 0
                    ' rather than stale data. Its InitSet function then fails the &HAAAA test and
                    ' returns 0.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, MBPollTimeMin, HarmChnIxMax)
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' Cleared before the read so the flag becomes True only at the full-success
                    ' point below.
                    ReadSequenceSuccesfullyDone = False
                    RdResult = Glb_ReadHoldingRegister()
                Else
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(128, 64, 30)
                    SetPrgrssBrVal(True, 64, 30, 1, 0)
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    RdResult = Glb_ReadHoldingRegister()
                End If

                If (RdResult = 1) Then
                    ' Each InitSet function returns 1 on success and 0 on failure, so RdCntr
                    ' counts the blocks that parsed. Every call runs even after an earlier one
                    ' fails.
                    RdCntr += InitSetCnfgPrgPrm()
                    RdCntr += InitSetCnfgElcPrm()
                    RdCntr += InitSetCnfgEngPrm()
                    RdCntr += InitSetCnfgExtrPrm()
                    RdCntr += InitSetCnfgIOPrm()
                    RdCntr += InitSetCnfgSnd01Prm()
                    RdCntr += InitSetCnfgSnd23Prm()
                    RdCntr += InitSetCnfgSnd45Prm()
                    RdCntr += InitSetCnfgSnd67Prm()
                    RdCntr += InitSetCnfgCommPrm()
                    RdCntr += InitSetCnfgSynPrm()
                    RdCntr += InitSetCnfgInStr1Prm()
                    RdCntr += InitSetCnfgInStr2Prm()
                    RdCntr += InitSetCnfgInStr3Prm()
                    RdCntr += InitSetCnfgInStr4Prm()
                    RdCntr += InitGSMPinNumber()
                    ' All sixteen calls above must succeed. A single block without the &HAAAA
                    ' mark, or one that throws, leaves RdCntr at 15 or less and disables both
                    ' write buttons.
                    If RdCntr = 16 Then
                        Btn_WrToDev.Enabled = True
                        Btn_WrToFile.Enabled = True
                        TlStrp_ReadState.Text = languageDict("ReadDone")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Btn_WrToDev.Enabled = False
                        Btn_WrToFile.Enabled = False
                        TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                        ReadSequenceSuccesfullyDone = False
                        ' Forced to 0 so the caller sees a failure even though the register read
                        ' itself returned 1.
                        RdResult = 0
                    End If
                Else
                    Btn_WrToDev.Enabled = False
                    Btn_WrToFile.Enabled = False
                    ' PrmTypInfo is reset only here, when the register read fails. The
                    ' parse-failure branch above keeps the copied type info.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ReadSequenceSuccesfullyDone = False
                End If
            Else
                ' On an unlock failure the write buttons and PrmTypInfo are left as they were.
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If


            Return (RdResult)

        Catch ex As Exception
            ' Any exception during unlock, read or parsing ends here with ReadFail shown and 0
            ' returned.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
            TlStrp_ReadState.Text = languageDict("ReadFail")
            Return (0)
        End Try
    End Function

#End Region

#Region "     Main Cnfg    Set  "

    '===================================================================================================
    '                             Class Variable Init Function
    '===================================================================================================
    '   Init Get/Set Calibration Parameter    Refer to Structs Define 

    Private Function InitSetCnfgCalibPrm() As Byte

        ' Unpacks the 128-register block starting at MBRdRegBuf(0). Register 0 is the init mark
        ' and 1 is the checksum. Registers 2–17 hold eight 32-bit values with the high word first,
        ' 18–119 hold 102 single registers, and 120–127 hold eight bit words.
        Try
            Dim tmpCntr As Integer
            Dim InitResult As Byte = 0


            Dim j As Integer = 0
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(j + 0)
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(j + 1)

            ' Only a block marked &HAAAA is unpacked. Otherwise only the mark and checksum fields
            ' change, and 0 is returned.
            If (CnfgCalibPrm.BlockInitMark = &HAAAA) Then

                For tmpCntr = 0 To 7
                    ' Joins two registers high word first. For example, &H0001 and &H86A0 give
                    ' 1*65536 + 34464 = 100000. The UI suffix keeps the multiplication unsigned.
                    CnfgCalibPrm.DRegParam(tmpCntr) = MBRdRegBuf(j + 2 + tmpCntr * 2) * 65536UI + MBRdRegBuf(j + 3 + tmpCntr * 2)
                Next tmpCntr

                For tmpCntr = 0 To 101
                    ' Single registers occupy 18 through 119, directly after the last 32-bit pair
                    ' at 16–17.
                    CnfgCalibPrm.SRegParam(tmpCntr) = MBRdRegBuf(j + 18 + tmpCntr)
                Next tmpCntr

                For tmpCntr = 0 To 7
                    ' The eight bit words fill the last registers of the block, 120–127.
                    CnfgCalibPrm.BitParam(tmpCntr) = MBRdRegBuf(j + 120 + tmpCntr)
                Next tmpCntr

                InitResult = 1
            End If
            Return (InitResult)

        Catch ex As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Inverse of InitSetCnfgCalibPrm: writes the calibration structure into MBWrRegBuf from offset
    ''' 0 using the same layout. It writes 0 into the checksum register and stores the computed
    ''' checksum in ChckSumBuf(0).
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte

        Try
            Dim k As Integer
            Dim InitResult As Byte = 0
            Dim chksum As UInt16
            Dim i As Integer

            i = 0
            MBWrRegBuf(i + 0) = CnfgCalibPrm.BlockInitMark
            MBWrRegBuf(i + 1) = 0

            ' For an unmarked block only the mark and a zero checksum register are written. The
            ' function returns 0 and ChckSumBuf(0) is left unchanged.
            If (CnfgCalibPrm.BlockInitMark = &HAAAA) Then

                For k = 0 To 7
                    ' Splits each 32-bit value high word first. 100000 becomes &H0001 at the even
                    ' offset and &H86A0 at the odd one.
                    MBWrRegBuf(i + 2 + k * 2) = (CnfgCalibPrm.DRegParam(k) >> 16) And &HFFFFUI
                    MBWrRegBuf(i + 3 + k * 2) = CnfgCalibPrm.DRegParam(k) And &HFFFFUI
                Next k

                For k = 0 To 101
                    MBWrRegBuf(i + 18 + k) = CnfgCalibPrm.SRegParam(k)
                Next k

                For k = 0 To 7
                    MBWrRegBuf(i + 120 + k) = CnfgCalibPrm.BitParam(k)
                Next k

                ' Sums both bytes of every register from 2 to 127, so the mark and checksum
                ' registers are excluded. Register &H1234 adds &H34 + &H12 = &H46. The largest
                ' possible sum, 126 × (255 + 255) = 64260, still fits in UInt16.
                chksum = 0
                For k = 2 To 127
                    chksum = chksum + (MBWrRegBuf(i + k) And &HFF) + (MBWrRegBuf(i + k) >> 8)
                Next k
                ' The checksum goes into ChckSumBuf rather than into MBWrRegBuf(1). Index 0
                ' belongs to this block and index 1 to the program block.
                ChckSumBuf(0) = chksum
                InitResult = 1
            End If
            Return (InitResult)

        Catch ex As Exception
            Return (0)
        End Try
    End Function

    '===================================================================================================
    '              Config Needed Structs Init Function
    '              RESPONSIVE FOR DEVICE MMR DATA STRUCT INIT
    '          DEFINE IN <<<< MainFrmm_MBDataStruct.vb >>>>      FILE
    '===================================================================================================
    ' Init Read/Write Program Parameter Function
    Private Function InitSetCnfgPrgPrm() As Byte

        ' Reads the program block from MBRdRegBuf(0), the same offset the calibration parser uses.
        ' Registers 2–7 are three 32-bit values with the high word first, 8–17 ten word values,
        ' and 18–77 sixty single registers. Text fields follow, packed two bytes per register with
        ' the low byte first.
        Try

            Dim tmpCntr As Integer
            Dim InitResult As Byte = 0
            Dim i As Integer = 0
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(i + 0)
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(i + 1)

            If (CnfgPrgPrm.BlockInitMark = &HAAAA) Then

                ' Init Write Register DReg Array
                For tmpCntr = 0 To 2
                    CnfgPrgPrm.DRegParam(tmpCntr) = MBRdRegBuf(i + 2 + tmpCntr * 2) * 65536UI + MBRdRegBuf(i + 3 + tmpCntr * 2)
                Next tmpCntr

                ' Init Write Register WReg Array
                For tmpCntr = 0 To 9
                    CnfgPrgPrm.WRegParam(tmpCntr) = MBRdRegBuf(i + 8 + tmpCntr)
                Next tmpCntr

                ' Init Write Register SReg Array
                For tmpCntr = 0 To 59
                    CnfgPrgPrm.SRegParam(tmpCntr) = MBRdRegBuf(i + 18 + tmpCntr)
                Next tmpCntr

                ' Init Read/Write M16A Buffer of 4 Servers name
                For tmpCntr = 0 To 9
                    ' Registers 78–87 supply RbwSrvrAddr1 bytes 0–19, low byte first, so register
                    ' &H4241 yields byte &H41 and then &H42. Registers 89–98 supply RbwSrvrAddr2
                    ' bytes 1–20. This packs the two 21-byte fields into 21 consecutive registers.
                    CnfgPrgPrm.RbwSrvrAddr1(2 * tmpCntr) = MBRdRegBuf(i + 78 + tmpCntr) And &HFFUS
                    CnfgPrgPrm.RbwSrvrAddr1(2 * tmpCntr + 1) = (MBRdRegBuf(i + 78 + tmpCntr) >> 8) And &HFFUS

                    CnfgPrgPrm.RbwSrvrAddr2(2 * tmpCntr + 1) = MBRdRegBuf(i + 89 + tmpCntr) And &HFFUS
                    CnfgPrgPrm.RbwSrvrAddr2(2 * tmpCntr + 2) = (MBRdRegBuf(i + 89 + tmpCntr) >> 8) And &HFFUS
                Next tmpCntr
                ' Register 88 is shared between the two fields. Its low byte ends RbwSrvrAddr1 as
                ' byte 20, and its high byte starts RbwSrvrAddr2 as byte 0.
                CnfgPrgPrm.RbwSrvrAddr1(20) = MBRdRegBuf(i + 88) And &HFFUS
                CnfgPrgPrm.RbwSrvrAddr2(0) = (MBRdRegBuf(i + 88) >> 8) And &HFFUS

                For tmpCntr = 0 To 9
                    ' The same two-field packing for the SNTP addresses. Registers 99–108 hold
                    ' SNTPAddr1 bytes 0–19, 110–119 hold SNTPAddr2 bytes 1–20, and register 109
                    ' holds the shared boundary byte of each.
                    CnfgPrgPrm.SNTPAddr1(2 * tmpCntr) = MBRdRegBuf(i + 99 + tmpCntr) And &HFFUS
                    CnfgPrgPrm.SNTPAddr1(2 * tmpCntr + 1) = (MBRdRegBuf(i + 99 + tmpCntr) >> 8) And &HFFUS

                    CnfgPrgPrm.SNTPAddr2(2 * tmpCntr + 1) = MBRdRegBuf(i + 110 + tmpCntr) And &HFFUS
                    CnfgPrgPrm.SNTPAddr2(2 * tmpCntr + 2) = (MBRdRegBuf(i + 110 + tmpCntr) >> 8) And &HFFUS
                Next tmpCntr
                CnfgPrgPrm.SNTPAddr1(20) = MBRdRegBuf(i + 109) And &HFFUS
                CnfgPrgPrm.SNTPAddr2(0) = (MBRdRegBuf(i + 109) >> 8) And &HFFUS

                ' Init Write Bit ParamArray
                For tmpCntr = 0 To 7
                    CnfgPrgPrm.BitParam(tmpCntr) = MBRdRegBuf(i + 120 + tmpCntr)
                Next tmpCntr

                InitResult = 1
            End If

            Return (InitResult)

        Catch ex As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Inverse of InitSetCnfgPrgPrm: writes the program structure into MBWrRegBuf from offset 0
    ''' with the same layout. It stores the byte-sum checksum of registers 2–127 in ChckSumBuf(1).
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte

        Try

            Dim tmpCntr As Integer
            Dim InitResult As Byte = 0
            Dim tmpChkSum As UInt16
            Dim i As Integer = 0


            MBWrRegBuf(i + 0) = CnfgPrgPrm.BlockInitMark
            MBWrRegBuf(i + 1) = 0

            If (CnfgPrgPrm.BlockInitMark = &HAAAA) Then

                ' Init Write Register DReg Array
                For tmpCntr = 0 To 2
                    ' Splits each 32-bit value into a high register at the even offset and a low
                    ' register at the odd offset.
                    MBWrRegBuf(i + 2 + tmpCntr * 2) = (CnfgPrgPrm.DRegParam(tmpCntr) >> 16) And &HFFFFUI
                    MBWrRegBuf(i + 3 + tmpCntr * 2) = (CnfgPrgPrm.DRegParam(tmpCntr) And &HFFFFUI)
                Next tmpCntr

                ' Init Write Register WReg Array
                For tmpCntr = 0 To 9
                    MBWrRegBuf(i + 8 + tmpCntr) = CnfgPrgPrm.WRegParam(tmpCntr)
                Next tmpCntr

                ' Init Write Register SReg Array
                For tmpCntr = 0 To 59
                    MBWrRegBuf(i + 18 + tmpCntr) = CnfgPrgPrm.SRegParam(tmpCntr)
                Next tmpCntr
                ' Init Read/Write M16A Buffer of 4 Servers name
                For tmpCntr = 0 To 9
                    ' Builds each register from two bytes. The even byte goes into the low half,
                    ' then the odd byte is converted to UShort, shifted into the high half and
                    ' added. Bytes &H41 and &H42 give &H4241.
                    MBWrRegBuf(i + 78 + tmpCntr) = (CnfgPrgPrm.RbwSrvrAddr1(2 * tmpCntr) And &HFFUS)
                    MBWrRegBuf(i + 78 + tmpCntr) += (CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * tmpCntr + 1)) << 8) And &HFF00US

                    ' RbwSrvrAddr2 is offset by one byte, so byte 2k+1 goes low and byte 2k+2 goes
                    ' high. This mirrors the unpacking.
                    MBWrRegBuf(i + 89 + tmpCntr) = (CnfgPrgPrm.RbwSrvrAddr2(2 * tmpCntr + 1) And &HFFUS)
                    MBWrRegBuf(i + 89 + tmpCntr) += (CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * tmpCntr + 2)) << 8) And &HFF00US
                Next tmpCntr
                ' Register 88 rejoins the boundary bytes: RbwSrvrAddr1(20) in the low half and
                ' RbwSrvrAddr2(0) in the high half.
                MBWrRegBuf(i + 88) = (CnfgPrgPrm.RbwSrvrAddr1(20) And &HFFUS)
                MBWrRegBuf(i + 88) += (CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00US

                For tmpCntr = 0 To 9
                    MBWrRegBuf(i + 99 + tmpCntr) = (CnfgPrgPrm.SNTPAddr1(2 * tmpCntr) And &HFFUS)
                    MBWrRegBuf(i + 99 + tmpCntr) += (CUShort(CnfgPrgPrm.SNTPAddr1(2 * tmpCntr + 1)) << 8) And &HFF00US

                    MBWrRegBuf(i + 110 + tmpCntr) = (CnfgPrgPrm.SNTPAddr2(2 * tmpCntr + 1) And &HFFUS)
                    MBWrRegBuf(i + 110 + tmpCntr) += (CUShort(CnfgPrgPrm.SNTPAddr2(2 * tmpCntr + 2)) << 8) And &HFF00US
                Next tmpCntr
                ' Register 109 holds the same boundary pair for the SNTP fields.
                MBWrRegBuf(i + 109) = (CnfgPrgPrm.SNTPAddr1(20) And &HFFUS)
                MBWrRegBuf(i + 109) += (CUShort(CnfgPrgPrm.SNTPAddr2(0)) << 8) And &HFF00US

                ' Init Write Bit ParamArray
                For tmpCntr = 0 To 7
                    MBWrRegBuf(i + 120 + tmpCntr) = CnfgPrgPrm.BitParam(tmpCntr)
                Next tmpCntr

                tmpChkSum = 0
                ' Same byte-sum as the calibration block, over registers 2–127; the 64260 maximum
                ' keeps it within UInt16.
                For tmpCntr = 2 To 127
                    tmpChkSum = tmpChkSum + (MBWrRegBuf(i + tmpCntr) And &HFF) + (MBWrRegBuf(i + tmpCntr) >> 8)
                Next tmpCntr
                ChckSumBuf(1) = tmpChkSum

                InitResult = 1
            End If

            Return (InitResult)

        Catch ex As Exception
            Return (0)
        End Try
    End Function

    '===================================================================================================
    '                             INIT CONFIGURATION ELECTRIC PARAMETER
    '                             VARIABLE INIT SET FUNCTION
    '   Init Get/Set Electric Configuration Parameter    Refer to MainFrmm_MBDataStruct.vb 
    '   MMR Data Struct DEFINE
    '===================================================================================================

    ' Init Read/Write Electric Parameter Function
    Private Function InitSetCnfgElcPrm() As Byte

        ' Unpacks the second 128-register block, starting at MBRdRegBuf(128), into CnfgElcPrm.
        ' Unlike the program and calibration blocks, registers 130–145 are read as sixteen single
        ' DReg values rather than joined into 32-bit pairs, so DRegParam(0) takes MBRdRegBuf(130)
        ' alone.
        Try

            Dim tmpCntr As Integer
            Dim InitResult As Byte = 0
            Dim tmpAdr As Integer = 128

            CnfgElcPrm.BlockInitMark = MBRdRegBuf(tmpAdr + 0)
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(tmpAdr + 1)

            If (CnfgElcPrm.BlockInitMark = &HAAAA) Then
                ' Init Write Register DReg Array
                For tmpCntr = 0 To 15
                    CnfgElcPrm.DRegParam(tmpCntr) = MBRdRegBuf(tmpAdr + 2 + tmpCntr)
                Next tmpCntr

                ' Init Write Register SReg Array
                For tmpCntr = 0 To 59
                    ' Sixty single registers at absolute positions 146–205.
                    CnfgElcPrm.SRegParam(tmpCntr) = MBRdRegBuf(tmpAdr + 18 + tmpCntr)
                Next tmpCntr
                ' Init Read/Write M16A Buffer of EMailServerName
                For tmpCntr = 0 To 9
                    ' Four text fields use the same two-byte packing, with the low byte first.
                    ' Server name 1 takes 206–215 plus the low byte of 216, and server name 2
                    ' takes the high byte of 216 plus 217–226. The account name takes 227–236 plus
                    ' the low byte of 237, and the password takes the high byte of 237 plus
                    ' 238–247.
                    CnfgElcPrm.EMailServerName1(2 * tmpCntr) = MBRdRegBuf(tmpAdr + 78 + tmpCntr) And &HFFUS
                    CnfgElcPrm.EMailServerName1(2 * tmpCntr + 1) = (MBRdRegBuf(tmpAdr + 78 + tmpCntr) >> 8) And &HFFUS

                    CnfgElcPrm.EMailServerName2(2 * tmpCntr + 1) = MBRdRegBuf(tmpAdr + 89 + tmpCntr) And &HFFUS
                    CnfgElcPrm.EMailServerName2(2 * tmpCntr + 2) = (MBRdRegBuf(tmpAdr + 89 + tmpCntr) >> 8) And &HFFUS

                    CnfgElcPrm.EMailAccntName(2 * tmpCntr) = MBRdRegBuf(tmpAdr + 99 + tmpCntr) And &HFFUS
                    CnfgElcPrm.EMailAccntName(2 * tmpCntr + 1) = (MBRdRegBuf(tmpAdr + 99 + tmpCntr) >> 8) And &HFFUS

                    CnfgElcPrm.EMailPswrd(2 * tmpCntr + 1) = MBRdRegBuf(tmpAdr + 110 + tmpCntr) And &HFFUS
                    CnfgElcPrm.EMailPswrd(2 * tmpCntr + 2) = (MBRdRegBuf(tmpAdr + 110 + tmpCntr) >> 8) And &HFFUS
                Next tmpCntr
                ' Registers 216 and 237 (offsets 88 and 109) each carry the last byte of one field
                ' and the first byte of the next.
                CnfgElcPrm.EMailServerName1(20) = MBRdRegBuf(tmpAdr + 88) And &HFFUS
                CnfgElcPrm.EMailServerName2(0) = (MBRdRegBuf(tmpAdr + 88) >> 8) And &HFFUS
                CnfgElcPrm.EMailAccntName(20) = MBRdRegBuf(tmpAdr + 109) And &HFFUS
                CnfgElcPrm.EMailPswrd(0) = (MBRdRegBuf(tmpAdr + 109) >> 8) And &HFFUS

                ' Init Write Bit ParamArray
                For tmpCntr = 0 To 7
                    ' The eight bit words occupy 248–255, the last registers of the block.
                    CnfgElcPrm.BitParam(tmpCntr) = MBRdRegBuf(tmpAdr + 120 + tmpCntr)
                Next tmpCntr

                InitResult = 1
            End If

            Return (InitResult)

        Catch ex As Exception
            Return (0)
        End Try
    End Function


#End Region

End Class
End Namespace
