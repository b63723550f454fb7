' Copies the electrical and engine configuration pages of the form back into the parameter blocks
' CnfgElcPrm, CnfgEngPrm and CnfgPrgPrm. Numeric controls go into SRegParam slots, some
' multiplied, divided or offset on the way. Checkbox groups are packed into flag words by a
' read-modify-write with BSET and BCLR, so bits that no control owns keep their earlier values.
' GetPageEngineConfig also reads the THD checkboxes of the electrical page, so those controls must
' be current before it runs. Either method stops at the first exception, and the assignments made
' before it stay in place.
Option Strict Off
Option Explicit On

Imports System.Math

Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Threading
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports ExtensionMethods


Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form


#Region "Get :: "

    ''' <summary>
    ''' Fills CnfgElcPrm from the electrical page. Plain values, scaled values and flag words are
    ''' written in page order. SRegParam(58), BitParam(0) and BitParam(1) are each loaded, edited
    ''' and stored back, so only the listed bits change.
    ''' </summary>
    Private Sub GetPageElcConfig()
        Try
            Dim LTmpVrbl As UShort

            With CnfgElcPrm
                ' The combo's SelectedIndex is stored as is, so the order of its items defines the
                ' stored code, and no selection stores -1. Reordering the items changes what gets
                ' saved.
                .SRegParam(56) = CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
                .SRegParam(2) = NumUpDwn_Elc_AlrmMuteTime.Value
                ' The page shows the transformer value and the register holds it divided by 5,
                ' e.g. 100 gives 20. A value that is not a multiple of 5 leaves a fraction that is
                ' converted on assignment under Option Strict Off.
                .SRegParam(0) = NumUpDwn_Cnfg_ElcCurTrns.Value / 5
                ' The register holds ten times the page value, e.g. 40 becomes 400.
                .SRegParam(1) = NumUpDwn_Cnfg_GnVltTrns.Value * 10
                ' A Boolean is stored straight into a register. Option Strict Off lets VB convert
                ' it to the register's type.
                .SRegParam(3) = ChckBx_Elc_PhSeqEnb.Checked

                .SRegParam(54) = NumUpDwn_Elc_KWTickPulse.Value

                ' Bits 0 to 6 of register 58 are set or cleared from the seven reset checkboxes
                ' below. Every higher bit keeps the value the register already held.
                LTmpVrbl = .SRegParam(58)
                If ChckBx_Elc_RstrtMinMax.Checked Then
                    LTmpVrbl = LTmpVrbl Or BSET(0)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(0)
                End If
                If ChckBx_Elc_RstKwhCnt.Checked Then
                    LTmpVrbl = LTmpVrbl Or BSET(1)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(1)
                End If
                If ChckBx_Elc_Rst_KwhExp_Cnt.Checked Then
                    LTmpVrbl = LTmpVrbl Or BSET(2)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(2)
                End If
                If ChckBx_Elc_Rst_KvarhInd_Cnt.Checked Then
                    LTmpVrbl = LTmpVrbl Or BSET(3)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(3)
                End If
                If ChckBx_Elc_Rst_KvarhCap_Cnt.Checked Then
                    LTmpVrbl = LTmpVrbl Or BSET(4)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(4)
                End If
                If ChckBx_Elc_Rst_InpCnt1.Checked Then
                    LTmpVrbl = LTmpVrbl Or BSET(5)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(5)
                End If
                If ChckBx_Elc_Rst_InpCnt2.Checked Then
                    LTmpVrbl = LTmpVrbl Or BSET(6)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(6)
                End If
                .SRegParam(58) = LTmpVrbl

                .SRegParam(4) = NumUpDwn_Cnfg_Elc_InpVoltLowAlrm.Value
                .SRegParam(5) = NumUpDwn_Cnfg_Elc_InpVoltHighAlrm.Value
                .SRegParam(6) = NumUpDwn_Cnfg_Elc_InpAlrmTime.Value
                .SRegParam(7) = NumUpDwn_Cnfg_Elc_InpVoltLowAlrm1.Value
                .SRegParam(8) = NumUpDwn_Cnfg_Elc_InpVoltHighAlrm1.Value
                .SRegParam(9) = NumUpDwn_Cnfg_Elc_InpVoltLowAlrm2.Value
                .SRegParam(10) = NumUpDwn_Cnfg_Elc_InpVoltHighAlrm2.Value

                .SRegParam(13) = NumUpDwn_Cnfg_Elc_OutVoltLowAlrm.Value
                .SRegParam(14) = NumUpDwn_Cnfg_Elc_OutVoltHighAlrm.Value
                .SRegParam(15) = NumUpDwn_Cnfg_Elc_OutAlrmTime.Value
                .SRegParam(16) = NumUpDwn_Cnfg_Elc_OutVoltLowAlrm1.Value
                .SRegParam(17) = NumUpDwn_Cnfg_Elc_OutVoltHighAlrm1.Value
                .SRegParam(18) = NumUpDwn_Cnfg_Elc_OutVoltLowAlrm2.Value
                .SRegParam(19) = NumUpDwn_Cnfg_Elc_OutVoltHighAlrm2.Value

                'Alarm Lock {Input & Output Volatge}
                LTmpVrbl = .BitParam(1)
                ' BitParam(1) is shared by three groups in this method: bits 4 and 7 here, bit 10
                ' for frequency and bits 2 and 3 for current unbalance. Each group reloads the
                ' word before editing it.
                If ChckBx_Elc_InpVoltAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(4)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(4)
                End If
                If ChckBx_Elc_OutVoltAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(7)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(7)
                End If
                .BitParam(1) = LTmpVrbl

                .SRegParam(49) = NumUpDwn_Cnfg_Elc_VoltUnbAlrm.Value
                .SRegParam(50) = NumUpDwn_Cnfg_Elc_VoltUnbDur.Value
                .SRegParam(55) = NumUpDwn_Cnfg_Elc_MinVolt.Value

                .SRegParam(22) = NumUpDwn_Cnfg_Elc_FreqLowAlrm1.Value
                .SRegParam(23) = NumUpDwn_Cnfg_Elc_FreqHighAlrm1.Value
                .SRegParam(24) = NumUpDwn_Cnfg_Elc_FreqAlrmTime1.Value

                ' The word is reloaded here rather than reusing an older copy. Otherwise bits 4
                ' and 7, which were just stored, would be overwritten.
                LTmpVrbl = .BitParam(1)
                If ChckBx_Elc_FreqAlrmLock1.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(10)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(10)
                End If
                .BitParam(1) = LTmpVrbl

                .SRegParam(31) = NumUpDwn_Cnfg_Elc_CurrHighAlrm.Value
                ' The index comes from the constant GnrlSer2TimeCntrRst rather than a literal.
                ' GetPageEngineConfig uses the same constant for a slot in CnfgEngPrm.
                .SRegParam(GnrlSer2TimeCntrRst) = NumUpDwn_Cnfg_Elc_CurrAlrmTime.Value
                .SRegParam(33) = NumUpDwn_Cnfg_Elc_CurrHighAlrm1.Value
                .SRegParam(34) = NumUpDwn_Cnfg_Elc_CurrHighAlrm2.Value
                .SRegParam(35) = NumUpDwn_Cnfg_Elc_CurrHighAlrm3.Value
                .SRegParam(51) = NumUpDwn_Cnfg_Elc_CurrUnbAlrm.Value
                .SRegParam(52) = NumUpDwn_Cnfg_Elc_CurrUnbDur.Value
                .SRegParam(57) = NumUpDwn_Cnfg_Elc_MinCurr.Value

                'Alarm Lock {Current}
                LTmpVrbl = .BitParam(0)
                ' Bit 11 of BitParam(0). The power-alarm bits 4 to 9 and the THD bits 12 to 15 are
                ' edited later in the same word, each time after a fresh load.
                If ChckBx_Elc_CurrAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(11)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(11)
                End If
                .BitParam(0) = LTmpVrbl


                ' The third edit of BitParam(1) covers bits 2 and 3. Because it starts from the
                ' stored word, bits 4, 7 and 10 written above survive.
                LTmpVrbl = .BitParam(1)
                If ChckBx_Elc_LoadRlyCurrUnb.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(2)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(2)
                End If
                If ChckBx_Elc_CurrUnbLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(3)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(3)
                End If
                .BitParam(1) = LTmpVrbl


                '===============================
                .SRegParam(36) = NumUpDwn_Cnfg_Elc_AcPowLowAlrm.Value
                .SRegParam(37) = NumUpDwn_Cnfg_Elc_AcPowhighAlrm.Value
                .SRegParam(38) = NumUpDwn_Cnfg_Elc_AcAlrmDur.Value
                .SRegParam(39) = NumUpDwn_Cnfg_Elc_RactPowLowAlrm.Value
                .SRegParam(40) = NumUpDwn_Cnfg_Elc_RactPowhighAlrm.Value
                .SRegParam(41) = NumUpDwn_Cnfg_Elc_RactAlrmDur.Value
                ' The power-factor limits are stored times 1000, e.g. 0.85 becomes 850.
                .SRegParam(42) = NumUpDwn_Cnfg_Elc_PFLowAlrm.Value * 1000
                .SRegParam(43) = NumUpDwn_Cnfg_Elc_PFhighAlrm.Value * 1000
                .SRegParam(44) = NumUpDwn_Cnfg_Elc_PFAlrmDur.Value

                'AC,Rct,PF Power Alarm Lock()
                LTmpVrbl = .BitParam(0)
                ' Bits 4 to 9 come in pairs per alarm: active, reactive and power factor. The even
                ' bit follows the load-relay checkbox and the odd bit follows the lock checkbox.
                If ChckBx_Elc_LoadRlyActAlrm.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(4)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(4)
                End If
                If ChckBx_Elc_ActAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(5)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(5)
                End If

                If ChckBx_Elc_LoadRlyRactAlrm.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(6)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(6)
                End If

                If ChckBx_Elc_RactAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(7)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(7)
                End If

                If ChckBx_Elc_LoadRlyPFAlrm.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(8)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(8)
                End If

                If ChckBx_Elc_PFAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(9)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(9)
                End If
                .BitParam(0) = LTmpVrbl

                '=================================================
                .SRegParam(45) = NumUpDwn_Cnfg_Elc_ThdvHighAlrm.Value
                .SRegParam(46) = NumUpDwn_Cnfg_Elc_ThdvAlrmDur.Value
                .SRegParam(47) = NumUpDwn_Cnfg_Elc_ThdiHighAlrm.Value
                .SRegParam(48) = NumUpDwn_Cnfg_Elc_ThdiAlrmDur.Value
                ' These same four THD checkboxes are read again by GetPageEngineConfig into
                ' CnfgEngPrm register 56. Changing one page's mapping does not change the other.
                LTmpVrbl = .BitParam(0)
                If ChckBx_Elc_LoadRlyThdvAlrm.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(12)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(12)
                End If
                If ChckBx_Elc_THDVAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(13)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(13)
                End If

                If ChckBx_Elc_LoadRlyThdiAlrm.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(14)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(14)
                End If

                If ChckBx_Elc_THDIAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(15)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(15)
                End If
                .BitParam(0) = LTmpVrbl
            End With

        Catch ex As Exception
            ' The message appears only when DebugMode is on. Otherwise the failure is silent, and
            ' every register written before the exception keeps its new value.
            If DebugMode Then MsgBox("GetPageElcConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Copies the engine page into CnfgEngPrm and CnfgPrgPrm, and also rewrites the THD flag
    ''' bits of the electrical page in engine register 56.
    ''' </summary>
    Private Sub GetPageEngineConfig()
        Try
            Dim LTmpVrbl, LTmpVrbl1 As UShort

            With CnfgEngPrm
                ' Inside this inner With the dot refers to CnfgPrgPrm, so registers 23 and 25 and
                ' BitParam(3) here belong to CnfgPrgPrm. They are not the same-numbered engine
                ' registers written later.
                With CnfgPrgPrm
                    'Engine Control
                    LTmpVrbl = .BitParam(3)
                    .SRegParam(23) = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value
                    .SRegParam(25) = NumUpDwn_Cnfg_Eng_LLim_Pmp.Value

                    ' Only bit 8 of CnfgPrgPrm.BitParam(3) follows the display checkbox. All other
                    ' bits are written back unchanged.
                    LTmpVrbl1 = .BitParam(3)
                    If ChckBx_Cnfg_Eng_FahDispp.Checked = True Then
                        LTmpVrbl1 = LTmpVrbl1 Or BSET(8)
                    Else
                        LTmpVrbl1 = LTmpVrbl1 And BCLR(8)
                    End If
                    .BitParam(3) = LTmpVrbl1
                End With

                'Engine Period Update
                .SRegParam(0) = NumUpDwn_Cnfg_Eng_PerReg.Value

                'Nightmode 
                .SRegParam(57) = NumUpDwn_Cnfg_Eng_NightModOutVolt.Value
                ' The night-mode limits are stored times 10, e.g. 24.5 becomes 245.
                .SRegParam(58) = NumUpDwn_Cnfg_Eng_NightModNR_HighLim.Value * 10
                .SRegParam(59) = NumUpDwn_Cnfg_Eng_NightModNR_LowLim.Value * 10

                'Idle Time
                .SRegParam(60) = NumUpDwn_Cnfg_Eng_MotIdleAlrmTmr.Value
                .SRegParam(62) = NumUpDwn_Cnfg_Eng_MotIdleInpVoltMinLim.Value
                .SRegParam(63) = NumUpDwn_Cnfg_Eng_MotIdleInpVoltMaxLim.Value
                ' The checkbox states are stored as converted Booleans, the same way as in the
                ' electrical method.
                .SRegParam(61) = ChckBx_Cnfg_Eng_MotorIdleRelOff.Checked
                .SRegParam(64) = ChckBx_Cnfg_Eng_BypassRelOnInpWarn.Checked

                .SRegParam(50) = ChckBx_Cnfg_Eng_SerWarnEn.Checked

                ' Engine register 56, which SetPageEngConfig reads, holds flags from the electrical
                ' page. Bits 0 to 6 are rewritten from the THD checkboxes. Every higher bit keeps
                ' the value the register held before.
                LTmpVrbl = .SRegParam(56)

                'GEN CNFG/ALRM CNFG:      THD VOLTAGE >
                '                                       ALRM TMR (90-102)
                '                                       ALARM>THD VOLTAGE KVAR LODPRT ALARM
                '                                       >ALARM LOCK
                If ChckBx_Elc_LoadRlyThdvAlrm.Checked = True Then
                    ' Bits 0 and 1 take the THD voltage relay and lock checkboxes. Bits 2 and 3
                    ' take the THD current relay and lock checkboxes.
                    LTmpVrbl = LTmpVrbl Or BSET(0)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(0)
                End If

                If ChckBx_Elc_THDVAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(1)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(1)
                End If

                'GEN CNFG/ALRM CNFG:      THD CURRENT >
                '                                       ALRM TMR (100-102)
                '                                       ALARM>THD CURRENT 'LODPRT ALARM
                '                                       >ALARM LOCK
                If ChckBx_Elc_LoadRlyThdiAlrm.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(2)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(2)
                End If

                If ChckBx_Elc_THDIAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(3)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(3)
                End If

                '=======================================================================
                If ChckBx_Elc_THDVAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(4)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(4)
                End If

                ' Like bit 4 above, bits 5 and 6 repeat earlier flags. Bit 4 uses the checkbox of
                ' bit 1, bit 5 that of bit 2, and bit 6 that of bit 3. After this method each pair
                ' holds the same value.
                If ChckBx_Elc_LoadRlyThdiAlrm.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(5)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(5)
                End If

                If ChckBx_Elc_THDIAlrmLock.Checked = True Then
                    LTmpVrbl = LTmpVrbl Or BSET(6)
                Else
                    LTmpVrbl = LTmpVrbl And BCLR(6)
                End If

                ' The result goes back to the engine block, so the next send of CnfgEngPrm
                ' carries these flags.
                .SRegParam(56) = LTmpVrbl
                '=======================================================================
                .SRegParam(51) = NumUpDwn_Cnfg_Eng_Mot1SerTime.Value
                ' The three motor service times fill registers 51 to 53, and the two generator
                ' service hours fill 54 and 55.
                .SRegParam(52) = NumUpDwn_Cnfg_Eng_Mot2SerTime.Value
                .SRegParam(53) = NumUpDwn_Cnfg_Eng_Mot3SerTime.Value
                .SRegParam(54) = NumUpDwn_Cnfg_Eng_GenSer1Hour.Value
                .SRegParam(55) = NumUpDwn_Cnfg_Eng_GenSer2Hour.Value

                'Engine RPM{L0-L3}
                .SRegParam(1) = NumUpDwn_Cnfg_Eng_L0_OutVolt.Value
                ' Levels L0 to L3 use blocks of seven registers starting at 1, 8, 15 and 22. Each
                ' block holds output voltage, then the two normal-range limits times 10, then the
                ' two speed-control limits unscaled, then motor speed divided by 4.
                .SRegParam(2) = NumUpDwn_Cnfg_Eng_L0_NormRangeHighLim.Value * 10
                .SRegParam(3) = NumUpDwn_Cnfg_Eng_L0_NormRangeLowLim.Value * 10
                .SRegParam(4) = NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeHighLim.Value
                .SRegParam(5) = NumUpDwn_Cnfg_Eng_L0_SpeedCntrlRangeLowLim.Value
                ' Motor speed is stored as a quarter of the page value, e.g. 1500 gives 375.
                ' Values not divisible by 4 are converted from a fraction on assignment.
                .SRegParam(6) = NumUpDwn_Cnfg_Eng_L0_MotorSpeed.Value / 4

                .SRegParam(8) = NumUpDwn_Cnfg_Eng_L1_OutVolt.Value
                .SRegParam(9) = NumUpDwn_Cnfg_Eng_L1_NormRangeHighLim.Value * 10
                .SRegParam(10) = NumUpDwn_Cnfg_Eng_L1_NormRangeLowLim.Value * 10
                .SRegParam(11) = NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeHighLim.Value
                .SRegParam(12) = NumUpDwn_Cnfg_Eng_L1_SpeedCntrlRangeLowLim.Value
                .SRegParam(13) = NumUpDwn_Cnfg_Eng_L1_MotorSpeed.Value / 4

                .SRegParam(15) = NumUpDwn_Cnfg_Eng_L2_OutVolt.Value
                .SRegParam(16) = NumUpDwn_Cnfg_Eng_L2_NormRangeHighLim.Value * 10
                .SRegParam(17) = NumUpDwn_Cnfg_Eng_L2_NormRangeLowLim.Value * 10
                .SRegParam(18) = NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeHighLim.Value
                .SRegParam(19) = NumUpDwn_Cnfg_Eng_L2_SpeedCntrlRangeLowLim.Value
                .SRegParam(20) = NumUpDwn_Cnfg_Eng_L2_MotorSpeed.Value / 4

                .SRegParam(22) = NumUpDwn_Cnfg_Eng_L3_OutVolt.Value
                .SRegParam(23) = NumUpDwn_Cnfg_Eng_L3_NormRangeHighLim.Value * 10
                .SRegParam(24) = NumUpDwn_Cnfg_Eng_L3_NormRangeLowLim.Value * 10
                .SRegParam(25) = NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeHighLim.Value
                .SRegParam(26) = NumUpDwn_Cnfg_Eng_L3_SpeedCntrlRangeLowLim.Value
                .SRegParam(27) = NumUpDwn_Cnfg_Eng_L3_MotorSpeed.Value / 4

                'Temperature Channel1
                .SRegParam(29) = NumUpDwn_Cnfg_Eng_TmpPr1.Value + 400
                ' The temperature channels start at registers 29, 36 and 43. The set-point and
                ' alarm limits are stored plus 400, e.g. 85 becomes 485 and -40 becomes 360, which
                ' keeps negative page values positive in the register.
                .SRegParam(30) = NumUpDwn_Cnfg_Eng_HighTmpAlrm1.Value + 400
                ' Channel 1's low alarm goes to the slot named by GnrlSer2TimeCntrRst, while
                ' channels 2 and 3 put it at their base plus three.
                .SRegParam(GnrlSer2TimeCntrRst) = NumUpDwn_Cnfg_Eng_LowTmpAlrm1.Value + 400
                ' The offset is stored plus 20, e.g. -5 becomes 15.
                .SRegParam(33) = NumUpDwn_Cnfg_Eng_OffsetTemp1.Value + 20
                .SRegParam(34) = NumUpDwn_Cnfg_Eng_FanOnTemp1.Value
                ' The fan-off value is stored divided by 4, while the fan-on value just above is
                ' stored unscaled. The two values therefore do not share a scale in the register.
                .SRegParam(35) = NumUpDwn_Cnfg_Eng_FanOffTemp1.Value / 4
                ' Each channel's high-temperature warning flag sits at its base plus two. The
                ' registers are 31, 38 and 45.
                .SRegParam(31) = ChckBx_Eng_HighTempWarn1.Checked

                'Temperature Channel2
                .SRegParam(36) = NumUpDwn_Cnfg_Eng_TmpPr2.Value + 400
                .SRegParam(37) = NumUpDwn_Cnfg_Eng_HighTmpAlrm2.Value + 400
                .SRegParam(39) = NumUpDwn_Cnfg_Eng_LowTmpAlrm2.Value + 400
                .SRegParam(40) = NumUpDwn_Cnfg_Eng_OffsetTemp2.Value + 20
                .SRegParam(41) = NumUpDwn_Cnfg_Eng_FanOnTemp2.Value
                .SRegParam(42) = NumUpDwn_Cnfg_Eng_FanOffTemp2.Value / 4
                .SRegParam(38) = ChckBx_Eng_HighTempWarn2.Checked

                'Temperature Channel3
                .SRegParam(43) = NumUpDwn_Cnfg_Eng_TmpPr3.Value + 400
                .SRegParam(44) = NumUpDwn_Cnfg_Eng_HighTmpAlrm3.Value + 400
                .SRegParam(46) = NumUpDwn_Cnfg_Eng_LowTmpAlrm3.Value + 400
                .SRegParam(47) = NumUpDwn_Cnfg_Eng_OffsetTemp3.Value + 20
                .SRegParam(48) = NumUpDwn_Cnfg_Eng_FanOnTemp3.Value
                .SRegParam(49) = NumUpDwn_Cnfg_Eng_FanOffTemp3.Value / 4
                .SRegParam(45) = ChckBx_Eng_HighTempWarn3.Checked
            End With
        Catch ex As Exception
            ' A failure leaves the three blocks partly updated. Nothing is rolled back, and the
            ' message is always shown.
            MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' The handler leaves through Exit Sub without rethrowing, so the caller cannot tell
            ' that the copy stopped early.
            Exit Sub
        End Try
    End Sub

#End Region
End Class
End Namespace
