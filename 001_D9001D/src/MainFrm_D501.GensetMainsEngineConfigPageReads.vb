' Copies the settings shown on the genset, mains and engine configuration pages of the main form
' into the parameter blocks CnfgElcPrm, CnfgPrgPrm and CnfgEngPrm. Flags go into BitParam words,
' and numbers go into SRegParam and DRegParam entries. Each method loads a flag word, sets or
' clears only its own flags from check boxes, combo boxes or a radio button, and stores the word
' back. It then assigns registers one statement at a time. The genset and mains methods share
' CnfgElcPrm.BitParam(0) but change different flags, and each re-reads the word first. Errors are
' shown in a message box and not rethrown.
Imports System.IO.Ports
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Microsoft.Win32
Imports System.Management
Imports System.Timers

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region "  - - - G e n e r a l    s u b s    ( P u b l i c ) - - -  "

#Region " - - - Get Page Gens Config() - - - "
    '------------------------------------------
    Private Sub GetPageGensConfig()
        ' Packs the genset page into the electrical, program and engine blocks. Scaled entries are
        ' multiplied by 10, or by 2 for the two "* 2" entries. Offset entries also add 1000, so
        ' 49.5 becomes 495 + 1000 = 1495 and -5 becomes 950. Any input at or above -100 stays at
        ' zero or higher. If a conversion into a register throws, the Catch ends the method with
        ' a message. Every register written before that point keeps its new value, and all later
        ' ones keep their old value.
        Try
            ' Working copy of the electrical flag word. Every flag change below is made on this
            ' local, and the block sees none of it until the single store after the three flags.
            Dim TempUShort As UShort
            ' Starting from the stored word rather than from zero carries over every flag the
            ' three masks below leave alone. That includes the BSET(0)/BCLR(0) flag, which
            ' GetPageMainsConfig sets in this same word.
            TempUShort = CnfgElcPrm.BitParam(0)

            '------------------------ Value : Cnfg_Gens_PhsOrdr ------------------------
            If ChckBx_Cnfg_Gens_PhsOrdr.Checked Then
                ' A checked phase-order box ORs in the BSET(1) mask, so the flag ends up set
                ' whatever the stored word held for it before.
                TempUShort = TempUShort Or BSET(1)
            Else
                ' An unchecked box ANDs with BCLR(1). The flag therefore follows the box both
                ' ways, rather than staying set because the stored word already had it.
                TempUShort = TempUShort And BCLR(1)
            End If

            '------------------------ Value : Cnfg_GensetCBAuxAlarmLevel ------------------------
            If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then
                ' Every index above 0 sets the same flag. With three items, choosing the second or
                ' the third gives an identical word, so the flag records only first item versus
                ' any other item.
                TempUShort = TempUShort Or BSET(2)
            Else
                ' Index 0 clears the flag, and so does -1 when nothing is selected. An empty combo
                ' box therefore packs exactly like a choice of the first item.
                TempUShort = TempUShort And BCLR(2)
            End If

            '------------------------ Value : Cnfg_MainsCBAuxAlarmLevel ------------------------
            If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then
                ' Same rule as the genset breaker level above, applied to the BSET(3)/BCLR(3) mask
                ' pair. Any selection past the first item sets it.
                TempUShort = TempUShort Or BSET(3)
            Else
                ' Cleared for the first item and for no selection (-1), so those two cases cannot
                ' be told apart in the stored word.
                TempUShort = TempUShort And BCLR(3)
            End If

            ' One store covers all three flags and happens before any register conversion, so the
            ' flags keep their new state even if a later conversion throws. GetPageMainsConfig
            ' re-reads this word, so these flags survive it.
            CnfgElcPrm.BitParam(0) = TempUShort

            '------------------------ Value : Cnfg_GnVltHys ------------------------
            CnfgPrgPrm.SRegParam(17) = NumUpDwn_Cnfg_GnVltHys.Value

            ''''''''''''''''''''''''''''''''''''''''' Begin : Cnfg_Gens_Config ''''''''''''''''''''''''''''''''''''''''
            '------------------------ Value : Cnfg_GnCTPrm ------------------------
            CnfgElcPrm.SRegParam(0) = NumUpDwn_Cnfg_GnCTPrm.Value()

            '------------------------ Value : Cnfg_GnVltTrns ------------------------
            CnfgElcPrm.SRegParam(1) = NumUpDwn_Cnfg_GnVltTrns.Value() * 10

            '------------------------ Value : Cnfg_GnNomVlt1 ------------------------
            CnfgElcPrm.SRegParam(2) = NumUpDwn_Cnfg_GnNomVlt1.Value() * 10

            '------------------------ Value : Cnfg_GnNomFrq1 ------------------------
            CnfgElcPrm.SRegParam(3) = NumUpDwn_Cnfg_GnNomFrq1.Value() * 10

            '------------------------ Value : Cnfg_GnNomVlt2 ------------------------
            CnfgElcPrm.SRegParam(4) = NumUpDwn_Cnfg_GnNomVlt2.Value() * 10

            '------------------------ Value : Cnfg_GnNomFrq2 ------------------------
            CnfgElcPrm.SRegParam(5) = NumUpDwn_Cnfg_GnNomFrq2.Value() * 10

            '------------------------ Value : Cnfg_GnLVltWrn ------------------------
            CnfgElcPrm.SRegParam(12) = (NumUpDwn_Cnfg_GnLVltWrn.Value() * 10) + 1000

            '------------------------ Value : Cnfg_GnLVltShd ------------------------
            CnfgElcPrm.SRegParam(13) = (NumUpDwn_Cnfg_GnLVltShd.Value() * 10) + 1000

            '------------------------ Value : Cnfg_GnHVltWrn ------------------------
            CnfgElcPrm.SRegParam(14) = (NumUpDwn_Cnfg_GnHVltWrn.Value() * 10) + 1000

            '------------------------ Value : Cnfg_GnHVltShd ------------------------
            CnfgElcPrm.SRegParam(15) = (NumUpDwn_Cnfg_GnHVltShd.Value() * 10) + 1000

            '------------------------ Value : Cnfg_GnVltFlTmr ------------------------
            CnfgElcPrm.SRegParam(16) = NumUpDwn_Cnfg_GnVltFlTmr.Value()

            '------------------------ Value : Cnfg_GnLFrqWrn ------------------------
            CnfgElcPrm.SRegParam(17) = (NumUpDwn_Cnfg_GnLFrqWrn.Value() * 10) + 1000

            '------------------------ Value : Cnfg_GnLFrqShd ------------------------
            CnfgElcPrm.SRegParam(18) = (NumUpDwn_Cnfg_GnLFrqShd.Value() * 10) + 1000

            '------------------------ Value : Cnfg_GnHFrqWrn ------------------------
            CnfgElcPrm.SRegParam(HarmChnIxMax) = (NumUpDwn_Cnfg_GnHFrqWrn.Value() * 10) + 1000

            '------------------------ Value : Cnfg_GnHFrqShd ------------------------
            CnfgElcPrm.SRegParam(20) = (NumUpDwn_Cnfg_GnHFrqShd.Value() * 10) + 1000

            '------------------------ Value : Cnfg_GnFrqFlTmr ------------------------
            CnfgElcPrm.SRegParam(21) = NumUpDwn_Cnfg_GnFrqFlTmr.Value()

            '------------------------ Value : Cnfg_GnUnBlVlt ------------------------
            CnfgElcPrm.SRegParam(27) = NumUpDwn_Cnfg_GnUnBlVlt.Value() * 10

            '------------------------ Value : Cnfg_Gens_UnBalanceActive ------------------------
            CnfgElcPrm.SRegParam(28) = CmbBx_Cnfg_GnUnBlAct.SelectedIndex

            '------------------------ Value : Cnfg_GnUnBlCur ------------------------
            CnfgElcPrm.SRegParam(29) = NumUpDwn_Cnfg_GnUnBlCur.Value() * 10

            '------------------------ Value : Cnfg_Gens_UnBlCurActive ------------------------
            CnfgElcPrm.SRegParam(30) = CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex

            '------------------------ Value : Cnfg_GnRvPwWrn ------------------------
            CnfgElcPrm.SRegParam(31) = NumUpDwn_Cnfg_GnRvPwWrn.Value()

            '------------------------ Value : Cnfg_GnRvPwLdDmp ------------------------
            CnfgElcPrm.SRegParam(32) = NumUpDwn_Cnfg_GnRvPwLdDmp.Value()

            '------------------------ Value : Cnfg_GnRvPwTmr ------------------------
            CnfgElcPrm.SRegParam(33) = NumUpDwn_Cnfg_GnRvPwTmr.Value()

            '------------------------ Value : Cnfg_GnOvrCur1 ------------------------
            CnfgElcPrm.SRegParam(34) = NumUpDwn_Cnfg_GnOvrCur1.Value()

            '------------------------ Value : Cnfg_GnOvrCur2 ------------------------
            CnfgElcPrm.SRegParam(35) = NumUpDwn_Cnfg_GnOvrCur2.Value()

            '------------------------ Value : Cnfg_Gens_OverCurrentActive ------------------------
            CnfgElcPrm.SRegParam(36) = CmbBx_Cnfg_GnOvrCurAct.SelectedIndex

            '------------------------ Value : Cnfg_GnOvrCurMul ------------------------
            CnfgElcPrm.SRegParam(37) = NumUpDwn_Cnfg_GnOvrCurMul.Value()

            '------------------------ Value : Cnfg_GnOvrLdLDmp ------------------------
            CnfgElcPrm.SRegParam(38) = NumUpDwn_Cnfg_GnOvrLdLDmp.Value()

            '------------------------ Value : Cnfg_GnOvrLdTmr ------------------------
            CnfgElcPrm.SRegParam(39) = NumUpDwn_Cnfg_GnOvrLdTmr.Value()

            '------------------------ Value : Cnfg_GnLdShLLim ------------------------
            CnfgElcPrm.SRegParam(40) = NumUpDwn_Cnfg_GnLdShLLim.Value()

            '------------------------ Value : Cnfg_GnLdShHLim ------------------------
            CnfgElcPrm.SRegParam(41) = NumUpDwn_Cnfg_GnLdShHLim.Value()

            '------------------------ Value : Cnfg_GnLdShAdDly ------------------------
            CnfgElcPrm.SRegParam(42) = NumUpDwn_Cnfg_GnLdShAdDly.Value()

            '------------------------ Value : Cnfg_GnLdShAdSbDly ------------------------
            CnfgElcPrm.SRegParam(43) = NumUpDwn_Cnfg_GnLdShAdSbDly.Value() * 2

            '------------------------ Value : Cnfg_GnLnWait_Tmr ------------------------
            CnfgElcPrm.SRegParam(45) = NumUpDwn_Cnfg_GnLnWait_Tmr.Value()

            '------------------------ Value : Cnfg_Gens_ContactorType ------------------------
            CnfgElcPrm.SRegParam(47) = CmbBx_Cnfg_Gens_ConTyp.SelectedIndex

            '------------------------ Value : Cnfg_GnCntcTrns_Tmr ------------------------
            CnfgElcPrm.SRegParam(53) = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value() * 10

            '------------------------ Value : Cnfg_GnCntcClPls_Tmr ------------------------
            CnfgElcPrm.SRegParam(54) = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value() * 10

            '------------------------ Value : Cnfg_GnCntcOpPls_Tmr ------------------------
            CnfgElcPrm.SRegParam(55) = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value() * 10

            '------------------------ Value : Cnfg_GnCntcUVCoil_Tmr ------------------------
            CnfgElcPrm.SRegParam(56) = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value() * 10

            '------------------------ Value : Cnfg_GnCntcOpClFl_Tmr ------------------------
            CnfgElcPrm.SRegParam(57) = NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value() * 2

            '------------------------ Value : Cnfg_MultiLoadSubstract ------------------------
            CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value

            '------------------------ Value : Cnfg_MultiLoadAdd ------------------------
            CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value

            '------------------------ Value : Cnfg_Genset_MultiLoadSubstractionStart ------------------------
            CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value()

            '------------------------ Value : Cnfg_Genset_MultiLoadSubstractionWait ------------------------
            CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value()

            '------------------------ Value : Cnfg_Genset_MultiLoadAddStart ------------------------
            CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value()

            '------------------------ Value : Cnfg_Genset_MultiLoadAddWait ------------------------
            CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value()

            '------------------------ Value : Cnfg_GnNomVlt3 ------------------------
            CnfgElcPrm.DRegParam(0) = NumUpDwn_Cnfg_GnNomVlt3.Value() * 10

            '------------------------ Value : Cnfg_GnNomFrq3 ------------------------
            CnfgElcPrm.DRegParam(1) = NumUpDwn_Cnfg_GnNomFrq3.Value() * 10

            '------------------------ Value : Cnfg_GnOvrCur3 ------------------------
            CnfgElcPrm.DRegParam(2) = NumUpDwn_Cnfg_GnOvrCur3.Value

            '------------------------ Value : Cnfg_Genset_Rpm3 ------------------------
            CnfgEngPrm.DRegParam(0) = NumUpDwn_Cnfg_Rpm3.Value()

            '------------------------ Value : Cnfg_GnOvrLdWarnLimit ------------------------
            CnfgElcPrm.DRegParam(4) = NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value()
            '''''''''''''''''''''''''''''''''''''''''''' End : Cnfg_Gens_Config ''''''''''''''''''''''''''''''''''''''''''
        Catch ex As Exception
            ' The message text starts with the method name, so the three page packers' errors can
            ' be told apart. The exception is not rethrown, so the caller carries on as after a
            ' normal return.
            MsgBox("GetPageGensConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region " - - - Get Cnfg Mains Config() - - - "
    '-------------------------------------------
    Private Sub GetPageMainsConfig()
        ' Packs the mains page. An exception from any conversion ends the method with a message,
        ' and registers written before it keep their new values. Offset limits use value * 10 +
        ' 1000, so 180 becomes 2800. The two-speed pulse-failure timer uses * 2 instead of * 10.
        Try
            ' Local copy of the same electrical flag word that the genset page edits. This page
            ' changes only one flag in it.
            Dim TempUShort As UShort
            ' Re-reading the word here, instead of taking a value from GetPageGensConfig, keeps
            ' the genset flags intact whether this method runs before or after that one. For
            ' example, the genset method may set its BSET(2) flag and this one may clear BCLR(0).
            ' Both changes survive in either call order.
            TempUShort = CnfgElcPrm.BitParam(0)

            '------------------------ Value : Cnfg_Mains_PhsOrdr ------------------------
            If ChckBx_Cnfg_Mains_PhsOrdr.Checked Then
                ' A checked mains phase-order box ORs in BSET(0). The genset phase-order flag uses
                ' BSET(1) in the same word, so the two boxes stay independent.
                TempUShort = TempUShort Or BSET(0)
            Else
                ' An unchecked box ANDs with BCLR(0). This is the only flag this page changes in
                ' CnfgElcPrm.BitParam(0).
                TempUShort = TempUShort And BCLR(0)
            End If

            ' Stored before any register is written, so the phase-order flag is already updated if
            ' a later conversion throws and the Catch ends the method.
            CnfgElcPrm.BitParam(0) = TempUShort

            ''''''''''''''''''''''''''''''''''''''''' Begin : Cnfg_Mains_Config ''''''''''''''''''''''''''''''''''''''''
            '------------------------ Value : Cnfg_MnLVltLim ------------------------
            CnfgElcPrm.SRegParam(6) = (NumUpDwn_Cnfg_MnLVltLim.Value() * 10) + 1000

            '------------------------ Value : Cnfg_MnHVltLim ------------------------
            CnfgElcPrm.SRegParam(7) = (NumUpDwn_Cnfg_MnHVltLim.Value() * 10) + 1000

            '------------------------ Value : Cnfg_MnVltFl ------------------------
            CnfgElcPrm.SRegParam(8) = NumUpDwn_Cnfg_MnVltFl.Value

            '------------------------ Value : Cnfg_FrqLLim ------------------------
            CnfgElcPrm.SRegParam(9) = (NumUpDwn_Cnfg_FrqLLim.Value() * 10) + 1000

            '------------------------ Value : Cnfg_FrqHLim ------------------------
            CnfgElcPrm.SRegParam(10) = (NumUpDwn_Cnfg_FrqHLim.Value() * 10) + 1000

            '------------------------ Value : Cnfg_FrqFlTmr ------------------------
            CnfgElcPrm.SRegParam(11) = NumUpDwn_Cnfg_FrqFlTmr.Value

            '------------------------ Value : Cnfg_MnVltDrp ------------------------
            CnfgElcPrm.SRegParam(44) = NumUpDwn_Cnfg_MnVltDrp.Value() * 10

            '------------------------ Value : Cnfg_Mains_ContactorMode ------------------------
            CnfgElcPrm.SRegParam(46) = CmbBx_Cnfg_Mains_ConTyp.SelectedIndex

            '------------------------ Value : Cnfg_CntcTrns_Tmr2 ------------------------
            CnfgElcPrm.SRegParam(48) = NumUpDwn_Cnfg_CntcTrns_Tmr2.Value() * 10

            '------------------------ Value : Cnfg_CntcClsPls_Tmr2 ------------------------
            CnfgElcPrm.SRegParam(49) = NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value() * 10

            '------------------------ Value : Cnfg_CntcOpnPls_Tmr2 ------------------------
            CnfgElcPrm.SRegParam(50) = NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value() * 10

            '------------------------ Value : Cnfg_CntcUVCoil_Tmr2 ------------------------
            CnfgElcPrm.SRegParam(51) = NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value() * 10

            '------------------------ Value : Cnfg_CntcOpnClsFl_Tmr2 ------------------------
            CnfgElcPrm.SRegParam(52) = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value() * 2
            ''''''''''''''''''''''''''''''''''''''''' End Of Cnfg_Mains_Config ''''''''''''''''''''''''''''''''''''''''

        Catch ex As Exception
            ' Same handling as the genset packer: the message names this method, and the exception
            ' goes no further. Registers 6 to 11, 44 and 46 to 52 written before a failure keep
            ' their new values.
            MsgBox("GetPageMainsConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region " - - - Get Page Engine Config() - - - "
    '--------------------------------------------
    Private Sub GetPageEngineConfig()
        ' Packs the engine page into the program and engine blocks. A failing conversion stops the
        ' rest with a message. BitParam(3) is written only at the very end, so an early exception
        ' leaves that word unchanged.
        Try
            ' Holds CnfgPrgPrm.BitParam(0) first. It is reused for CnfgEngPrm.BitParam(0) once the
            ' program word has been stored, so the two words are never held at the same time.
            Dim TempUShort0 As UShort
            ' Holds CnfgPrgPrm.BitParam(3) from the start of the method until its only write-back
            ' at the very end.
            Dim TempUShort3 As UShort
            ' Snapshot taken before any register work. Only the BSET(12)/BCLR(12) flag is changed
            ' in it, and every other flag in the word is written back exactly as read here.
            TempUShort3 = CnfgPrgPrm.BitParam(3)
            ' The program flag word is loaded for the single speed-sensor flag changed just below.
            ' All its other flags are carried over unchanged.
            TempUShort0 = CnfgPrgPrm.BitParam(0)

            '------------------------ Value : Cnfg_RpmSns_FFreq ------------------------
            If ChckBx_RpmSns_FFreq.Checked Then
                ' A checked box sets the BSET(10) flag in the program word. The engine word later
                ' uses BSET(10) as well, but it is a separate word, so the two flags do not affect
                ' each other.
                TempUShort0 = TempUShort0 Or BSET(10)
            Else
                ' An unchecked box clears the flag with BCLR(10), keeping the rest of the program
                ' word as read.
                TempUShort0 = TempUShort0 And BCLR(10)
            End If

            ' Stored straight away, because TempUShort0 is overwritten with the engine flag word
            ' further down. Delaying this store would lose the speed-sensor flag.
            CnfgPrgPrm.BitParam(0) = TempUShort0

            ''''''''''''''''''''''''''''''''''' Cnfg_PolNum_Rpm '''''''''''''''''''''''''''''''
            If CmbBx_PolNum_Rpm.SelectedIndex < 0 Then
                ' No selection (-1) writes 0, so 0 stays distinct from every real choice in the
                ' list.
                CnfgPrgPrm.SRegParam(22) = 0
            Else
                ' Shifts the index up by one: the first item stores 1 and the third stores 3. The
                ' register never holds 0 while an item is selected.
                CnfgPrgPrm.SRegParam(22) = CmbBx_PolNum_Rpm.SelectedIndex + 1
            End If

            '------------------------ Value : Cnfg_CrnkThtCnt_Mpu ------------------------
            CnfgPrgPrm.SRegParam(23) = NumUpDwn_Cnfg_CrnkThtCnt_Mpu.Value

            '------------------------ Value : Cnfg_LLim_Pmp ------------------------
            CnfgPrgPrm.SRegParam(25) = NumUpDwn_Cnfg_LLim_Pmp.Value

            '------------------------ Value : Cnfg_HLim_Pmp ------------------------
            CnfgPrgPrm.SRegParam(26) = NumUpDwn_Cnfg_HLim_Pmp.Value

            ''''''''''''''''''''''''''''' Begin : Cnfg_BatteryWarn_Setup '''''''''''''''''''''''''''''''''
            '------------------------ Value : Cnfg_WrnLVLim_Bat ------------------------
            CnfgElcPrm.SRegParam(22) = NumUpDwn_Cnfg_WrnLVLim_Bat.Value() * 10

            '------------------------ Value : Cnfg_ShtDwnLVLim_Bat ------------------------
            CnfgElcPrm.SRegParam(23) = NumUpDwn_Cnfg_ShtDwnLVLim_Bat.Value() * 10

            '------------------------ Value : Cnfg_WrnHVLim_Bat ------------------------
            CnfgElcPrm.SRegParam(24) = NumUpDwn_Cnfg_WrnHVLim_Bat.Value() * 10

            '------------------------ Value : Cnfg_ShtDwnHVLim_Bat ------------------------
            CnfgElcPrm.SRegParam(25) = NumUpDwn_Cnfg_ShtDwnHVLim_Bat.Value() * 10

            '------------------------ Value : Cnfg_VFlTmr_Bat ------------------------
            CnfgElcPrm.SRegParam(26) = NumUpDwn_Cnfg_VFlTmr_Bat.Value
            ''''''''''''''''''''''''''''' End : Cnfg_BatteryWarn_Setup '''''''''''''''''''''''''''''''''

            ''''''''''''''''''''''''''''' Begin : Cnfg_Rpm_Setup ''''''''''''''''''''''''''''''''
            '------------------------ Value : Cnfg_Rpm1 ------------------------
            CnfgEngPrm.SRegParam(0) = NumUpDwn_Cnfg_Rpm1.Value()

            '------------------------ Value : Cnfg_Rpm2 ------------------------
            CnfgEngPrm.SRegParam(1) = NumUpDwn_Cnfg_Rpm2.Value()

            '------------------------ Value : Cnfg_WrnLLim_Rpm ------------------------
            CnfgEngPrm.SRegParam(2) = NumUpDwn_Cnfg_WrnLLim_Rpm.Value() * 10 + 1000

            '------------------------ Value : Cnfg_ShtDwnLLim_Rpm ------------------------
            CnfgEngPrm.SRegParam(3) = NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value() * 10 + 1000

            '------------------------ Value : Cnfg_WrnHLim_Rpm ------------------------
            CnfgEngPrm.SRegParam(4) = NumUpDwn_Cnfg_WrnHLim_Rpm.Value() * 10 + 1000

            '------------------------ Value : Cnfg_ShtDwnHLim_Rpm ------------------------
            CnfgEngPrm.SRegParam(5) = NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value() * 10 + 1000

            '------------------------ Value : Cnfg_FlTmr_Rpm ------------------------
            CnfgEngPrm.SRegParam(6) = NumUpDwn_Cnfg_FlTmr_Rpm.Value()

            '------------------------ Value : Cnfg_OvrSpdOvrSht_Rpm ------------------------
            CnfgEngPrm.SRegParam(7) = NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm.Value() * 10
            ''''''''''''''''''''''''''''' End : Cnfg_Rpm_Setup ''''''''''''''''''''''''''''''''

            ''''''''''''''''''''''''''''' Begin : Cnfg_Mpu_Setup ''''''''''''''''''''''''''''''''
            '------------------------ Value : Cnfg_LosSgnl_AlrmLvl ------------------------
            CnfgEngPrm.SRegParam(8) = CmbBx_LosSgnl_AlrmLvl.SelectedIndex

            '------------------------ Value : Cnfg_LosSgnlDly_Mpu ------------------------
            CnfgEngPrm.SRegParam(9) = NumUpDwn_Cnfg_LosSgnlDly_Mpu.Value()
            ''''''''''''''''''''''''''''' End : Cnfg_Mpu_Setup ''''''''''''''''''''''''''''''''

            ''''''''''''''''''''''''''''''' Begin : Cnfg_ChrgVlt_Setup ''''''''''''''''''''''''''''''''
            '------------------------ Value : Cnfg_VFlWrn_Chrg ------------------------
            CnfgEngPrm.SRegParam(10) = NumUpDwn_Cnfg_VFlWrn_Chrg.Value * 10

            '------------------------ Value : Cnfg_VFlShtDwn_Chrg ------------------------
            CnfgEngPrm.SRegParam(11) = NumUpDwn_Cnfg_VFlShtDwn_Chrg.Value * 10

            '------------------------ Value : Cnfg_VFlDly_Chrg ------------------------
            CnfgEngPrm.SRegParam(12) = NumUpDwn_Cnfg_VFlDly_Chrg.Value()
            ''''''''''''''''''''''''''''''' End : Cnfg_ChrgVlt_Setup ''''''''''''''''''''''''''''''''

            ''''''''''''''''''''''''''''''' Begin : Cnfg_Temp_Setup ''''''''''''''''''''''''''''''''
            '------------------------ Value : Cnfg_HtTemp ------------------------
            CnfgEngPrm.SRegParam(13) = NumUpDwn_Cnfg_HtTemp.Value()

            '------------------------ Value : Cnfg_FlWait_Tmr ------------------------
            CnfgEngPrm.SRegParam(14) = NumUpDwn_Cnfg_FlWait_Tmr.Value()

            '------------------------ Value : Cnfg_Prht_Tmr ------------------------
            CnfgEngPrm.SRegParam(15) = NumUpDwn_Cnfg_Prht_Tmr.Value()

            '------------------------ Value : Cnfg_Tmr_Crnk ------------------------
            CnfgEngPrm.SRegParam(16) = NumUpDwn_Cnfg_Tmr_Crnk.Value()

            '------------------------ Value : Cnfg_RestTmr_Crnk ------------------------
            CnfgEngPrm.SRegParam(17) = NumUpDwn_Cnfg_RestTmr_Crnk.Value()
            ''''''''''''''''''''''''''''''' End : Cnfg_Temp_Setup ''''''''''''''''''''''''''''''''

            '------------------------ Value : Cnfg_EngHt_Tmr ------------------------
            CnfgEngPrm.SRegParam(18) = NumUpDwn_Cnfg_EngHt_Tmr.Value()

            '------------------------ Value : Cnfg_HtMth_Tmr ------------------------
            If RdBtn_Cnfg_HtMth_Tmr.Checked Then
                ' A checked radio button stores 0. The register index is taken from HarmChnIxMax
                ' rather than from a literal like its neighbours.
                CnfgEngPrm.SRegParam(HarmChnIxMax) = 0
            Else
                ' Any unchecked state stores 1, so the register reflects only whether this one
                ' button is checked, not which other option was picked.
                CnfgEngPrm.SRegParam(HarmChnIxMax) = 1
            End If

            '------------------------ Value : Cnfg_ColDwn_Tmr ------------------------
            CnfgEngPrm.SRegParam(20) = NumUpDwn_Cnfg_ColDwn_Tmr.Value()

            '------------------------ Value : Cnfg_StpSlnd_Tmr ------------------------
            CnfgEngPrm.SRegParam(21) = NumUpDwn_Cnfg_StpSlnd_Tmr.Value()

            '------------------------ Value : Cnfg_StrtNum ------------------------
            CnfgEngPrm.SRegParam(22) = NumUpDwn_Cnfg_StrtNum.Value()

            '------------------------ Value : Cnfg_Chk_Tmr ------------------------
            CnfgEngPrm.SRegParam(23) = NumUpDwn_Cnfg_Chk_Tmr.Value()

            '------------------------ Value : Cnfg_IdlSpd_Tmr ------------------------
            CnfgEngPrm.SRegParam(24) = NumUpDwn_Cnfg_IdlSpd_Tmr.Value()

            '------------------------ Value : Cnfg_IdlSpdStop_Tmr ------------------------
            CnfgEngPrm.SRegParam(84) = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value()

            '------------------------ Value : Cnfg_StrtReqTmOut_Tmr ------------------------
            CnfgEngPrm.SRegParam(85) = NumUpDwn_Cnfg_StrtReqTmOut_Tmr.Value()

            '------------------------ Value : Cnfg_MsgDly_J1939 ------------------------
            CnfgEngPrm.SRegParam(86) = NumUpDwn_Cnfg_MsgDly_J1939.Value

            '------------------------ Value : Cnfg_SpeedAbs_J1939 ------------------------
            CnfgEngPrm.SRegParam(87) = NumUpDwn_Cnfg_SpeedAbs_J1939.Value

            '------------------------ Value : Cnfg_Crnk_OilPumpStpPres ------------------------
            CnfgEngPrm.SRegParam(88) = NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10
            '------------------------ Value : Cnfg_SPNMask_J1939 ------------------------
            CnfgEngPrm.SRegParam(89) = NumUpDwn_Cnfg_SPNMask_J1939.Value

            '------------------------ Value : Cnfg_FMIMask_J1939 ------------------------
            CnfgEngPrm.SRegParam(90) = NumUpDwn_Cnfg_FMIMask_J1939.Value

            '------------------------ Value : Cnfg_IdlHldOf_Tmr ------------------------
            CnfgEngPrm.SRegParam(25) = NumUpDwn_Cnfg_IdlHldOf_Tmr.Value()

            '------------------------ Value : Cnfg__GsSlnd_Tmr ------------------------
            CnfgEngPrm.SRegParam(26) = NumUpDwn_Cnfg__GsSlnd_Tmr.Value()

            ''''''''''''''''''''''''''''' Begin : Cnfg_Lmt_CrnkCt ''''''''''''''''''''''''''''''''''''
            ' - - - Cnfg_Vlt_CrnkCt - - - '
            CnfgEngPrm.SRegParam(27) = NumUpDwn_Cnfg_Vlt_CrnkCt.Value

            ' - - - Cnfg_Frq_CrnkCt - - - '
            CnfgEngPrm.SRegParam(28) = NumUpDwn_Cnfg_Frq_CrnkCt.Value

            ' - - - Cnfg_Rpm_CrnkCt - - - '
            CnfgEngPrm.SRegParam(29) = NumUpDwn_Cnfg_Rpm_CrnkCt.Value

            ' - - - Cnfg_ChrgVlt_CrnkCt - - - '
            CnfgEngPrm.SRegParam(30) = NumUpDwn_Cnfg_ChrgVlt_CrnkCt.Value * 10

            ' - - - Cnfg_DlyOilPrs_CrnkC - - - '
            CnfgEngPrm.SRegParam(31) = NumUpDwn_Cnfg_DlyOilPrs_CrnkC.Value

            ' - - - Cnfg_Vlm_Tnk - - - '
            CnfgEngPrm.SRegParam(32) = NumUpDwn_Cnfg_Vlm_Tnk.Value

            ' - - - Cnfg_Hrly_Cnsmp - - - '
            CnfgEngPrm.SRegParam(33) = NumUpDwn_Cnfg_Hrly_Cnsmp.Value * 10
            ''''''''''''''''''''''''''''''''' Cnfg_Lmt_CrnkCt ''''''''''''''''''''''''''''''''''''''''

            ''''''''''''''''''''''''''''''''' Begin : Cnfg_Eng_Param ''''''''''''''''''''''''''''''''''''''''
            ' Cnfg_TOn_Colr --- R/W --- 36 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(36) = NumUpDwn_Cnfg_TOn_Colr.Value()

            ' Cnfg_TOf_Colr --- R/W --- 37 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(37) = NumUpDwn_Cnfg_TOf_Colr.Value()

            ' Cnfg_TOn_Htr ---- R/W --- 40 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(40) = NumUpDwn_Cnfg_TOn_Htr.Value()

            ' Cnfg_TOf_Htr ---- R/W --- 41 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(41) = NumUpDwn_Cnfg_TOf_Htr.Value()

            ' Cnfg_OvrRnTmr_Fan --- R/W --- 44 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(44) = NumUpDwn_Cnfg_OvrRnTmr_Fan.Value()

            ' Cnfg_FnTOn_Cnpy --- R/W --- 46 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(46) = NumUpDwn_Cnfg_FnTOn_Cnpy.Value()

            ' Cnfg_FnTOf_Cnpy --- R/W --- 47 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(47) = NumUpDwn_Cnfg_FnTOf_Cnpy.Value()

            ' Cnfg_FnTOn_Amb --- R/W --- 50 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(50) = NumUpDwn_Cnfg_FnTOn_Amb.Value()

            ' Cnfg_FnTOf_Amb --- R/W --- 51 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(51) = NumUpDwn_Cnfg_FnTOf_Amb.Value()

            ' Cnfg_HrTSrvc1 --- R/W --- 54 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(54) = NumUpDwn_Cnfg_HrTSrvc1.Value()

            ' Cnfg_MtTSrvc1 --- R/W --- 55 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(55) = NumUpDwn_Cnfg_MtTSrvc1.Value()

            ' Cnfg_Srvc1_AlrmL --- R/W --- 56 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(56) = CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex

            ' Cnfg_HrTSrvc2 --- R/W --- 57 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(57) = NumUpDwn_Cnfg_HrTSrvc2.Value()

            ' Cnfg_MtTSrvc2 --- R/W --- 58 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(58) = NumUpDwn_Cnfg_MtTSrvc2.Value()

            ' Cnfg_Srvc2_AlrmL --- R/W --- 59 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(59) = CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex

            ' Cnfg_HrTSrvc3 --- R/W --- 60 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(60) = NumUpDwn_Cnfg_HrTSrvc3.Value()

            ' Cnfg_MtTSrvc3 --- R/W --- 61 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(61) = NumUpDwn_Cnfg_MtTSrvc3.Value()

            ' Cnfg_Srvc3_AlrmL --- R/W --- 62 --------------------------------- S ----------------
            CnfgEngPrm.SRegParam(62) = CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex
            ''''''''''''''''''''''''''''''' End : Cnfg_Eng_Param
            ''''''''''''''''''''''''''''''''' Begin : Cnfg_EngCAN_J1939 ''''''''''''''''''''''''''''''''''
            ' Cnfg_EngBrnd_J1939 --- R/W --- 63 ---------------------------- S ----------------
            CnfgEngPrm.SRegParam(63) = CmbBx_EngBrnd_J1939.SelectedIndex

            ' Cnfg_EcuTyp_J1939 --- R/W --- 64 ---------------------------- S ----------------
            CnfgEngPrm.SRegParam(64) = CmbBx_EcuTyp_J1939.SelectedIndex

            ' Cnfg_SpdAdj_J1939 --- R/W --- 65 --------------------------- S -------------------
            CnfgEngPrm.SRegParam(65) = NumUpDwn_Cnfg_SpdAdj_J1939.Value() * 10 + 1000

            ' Cnfg_HAirWrn_J1939 --- R/W --- 66 ----------------------------- S -------------------
            CnfgEngPrm.SRegParam(66) = NumUpDwn_Cnfg_HAirWrn_J1939.Value()

            ' Cnfg_HAirShd_J1939 --- R/W --- 67 ----------------------------- S -------------------
            CnfgEngPrm.SRegParam(67) = NumUpDwn_Cnfg_HAirShd_J1939.Value()

            ' Cnfg_LColWrn_J1939 --- R/W --- 68 ---------------------------- S ----------------
            CnfgEngPrm.SRegParam(68) = NumUpDwn_Cnfg_LColWrn_J1939.Value() * 10

            ' Cnfg_LColShd_J1939 --- R/W --- 69 ---------------------------- S ----------------
            CnfgEngPrm.SRegParam(69) = NumUpDwn_Cnfg_LColShd_J1939.Value() * 10
            ''''''''''''''''''''''''''' End : Cnfg_EngCAN_J1939
            ''''''''''''''''''''''''''' Begin : Cnfg_BatChrg
            ' Cnfg_Eng_BatChrgVlt --- R/W --- 70 ---------------------------- S ----------------
            CnfgEngPrm.SRegParam(70) = NumUpDwn_Cnfg_Eng_BatChrgVlt.Value() * 10
            ' Cnfg_Eng_BatChrgTmr --- R/W --- 71 ---------------------------- S ----------------
            CnfgEngPrm.SRegParam(71) = NumUpDwn_Cnfg_Eng_BatChrgTmr.Value() * 2

            ''''''''''''''''''''''''''''''' End : Cnfg_BatChrg
            ''''''''''''''''''''''''''''''' Begin : Cnfg_FillOut
            ' Cnfg_FillOutTmr --- R/W --- 72 ---------------------------- S ----------------
            CnfgEngPrm.SRegParam(72) = NumUpDwn_Cnfg_FillOutTmr.Value()
            ''''''''''''''''''''''''''''''''' End : Cnfg_FillOut ''''''''''''''''''''''''''''''''''''''''
            ''''''''''''''''''''''''''''''''' Begin : Cnfg_MultiLoad ''''''''''''''''''''''''''''''''''''''''
            ''''''' Cnfg_MultiLoadSubstract ''''''
            CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value
            ''''''' Cnfg_MultiLoadAdd '''''''
            CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value

            ' Registers 80 to 83, like 73 and 74 just above, are also written by GetPageGensConfig
            ' from the same controls. Both methods store identical values, so their call order
            ' does not change the result.
            CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value()
            ' None of the four multi-load values is scaled or offset, unlike the timers above, so
            ' a control showing 30 stores 30.
            CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value()
            CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value()
            CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value()
            ''''''''''''''''''''''''''''''''' End : Cnfg_MultiLoad ''''''''''''''''''''''''''''''''''''''''

            ''''''''''''''''''''''''''' Begin : Cnfg_Warns ''''''''''''''''''''''''''''''''''''
            TempUShort0 = CnfgEngPrm.BitParam(0)

            '------------------------ Value : Cnfg_LosSgnl_Chck ------------------------'
            If ChckBx_LosSgnl_Chck.Checked Then
                ' From here TempUShort0 holds the engine flag word loaded just above. Checking
                ' this box sets BSET(5) in CnfgEngPrm.BitParam(0), not in the program word stored
                ' earlier.
                TempUShort0 = TempUShort0 Or BSET(5)
            Else
                ' An unchecked box clears the same flag with BCLR(5), keeping the other engine
                ' flags as read.
                TempUShort0 = TempUShort0 And BCLR(5)
            End If

            '------------------------ Value : Cnfg_Cnfg_ChrgVlt_Inp ------------------------'
            If ChckBx_Cnfg_ChrgVlt_Inp.Checked Then
                ' The charge-voltage input box drives the BSET(1) flag of the engine word.
                TempUShort0 = TempUShort0 Or BSET(1)
            Else
                ' Cleared with BCLR(1) when the box is unchecked.
                TempUShort0 = TempUShort0 And BCLR(1)
            End If

            '------------------------ Value : Cnfg_CrnkCtWOilPrs ------------------------'
            If ChckBx_CrnkCtWOilPrs.Checked Then
                ' The flags are handled in mask order 5, 1, 0, 2, 10, 11, 3, 4, 7, 8, 9. Each step
                ' touches only its own mask, so that order has no effect on the final word. This
                ' box drives BSET(0).
                TempUShort0 = TempUShort0 Or BSET(0)
            Else
                ' Cleared with BCLR(0) when unchecked.
                TempUShort0 = TempUShort0 And BCLR(0)
            End If

            '------------------------ Value : Cnfg_CanEnb_J1939 ------------------------'
            If ChckBx_CanEnb_J1939.Checked Then
                ' The J1939 CAN box drives BSET(2) in the engine word.
                TempUShort0 = TempUShort0 Or BSET(2)
            Else
                ' Cleared with BCLR(2) when unchecked.
                TempUShort0 = TempUShort0 And BCLR(2)
            End If

            '------------------------ Value : Cnfg_CanDisECMSpeed ------------------------'
            If ChckBx_CanDisECMSpeed.Checked Then
                ' This BSET(10) flag belongs to the engine word. The program word's BSET(10), set
                ' from the speed-sensor box, was already stored and is not touched here.
                TempUShort0 = TempUShort0 Or BSET(10)
            Else
                ' Cleared with BCLR(10) when unchecked.
                TempUShort0 = TempUShort0 And BCLR(10)
            End If

            '------------------------ Value : Cnfg_SpeedTggl_J1939 ------------------------'
            If ChckBx_SpeedTggl_J1939.Checked Then
                ' The speed toggle box drives BSET(11).
                TempUShort0 = TempUShort0 Or BSET(11)
            Else
                ' Cleared with BCLR(11) when unchecked.
                TempUShort0 = TempUShort0 And BCLR(11)
            End If

            '------------------------ Value : Cnfg_HAir_J1939_AlrmL -------------------------'
            If CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 1 Then
                ' Only index 1 sets the flag. Index 0, -1 and any index above 1 all clear it. The
                ' breaker-level combos on the genset page work differently: there, every index
                ' above 0 sets the flag.
                TempUShort0 = TempUShort0 Or BSET(3)
            Else
                ' Cleared for every index other than 1, including no selection.
                TempUShort0 = TempUShort0 And BCLR(3)
            End If

            '------------------------ Value : Cnfg_LCol_J1939_AlrmL -------------------------'
            If CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 1 Then
                ' Same index-1-only rule as the air alarm level above, applied to BSET(4).
                ' Choosing index 2 would clear this flag.
                TempUShort0 = TempUShort0 Or BSET(4)
            Else
                ' Cleared with BCLR(4) for any index but 1.
                TempUShort0 = TempUShort0 And BCLR(4)
            End If

            '------------------------ Value : Cnfg_Srvc1_Rst -------------------------'
            If ChckBx_Cnfg_Srvc1_Rst.Checked Then
                ' The service 1 reset box is stored as shown. A set flag stays set in the block
                ' until the box is unchecked and the page is packed again.
                TempUShort0 = TempUShort0 Or BSET(7)
            Else
                ' An unchecked box clears it with BCLR(7).
                TempUShort0 = TempUShort0 And BCLR(7)
            End If

            '------------------------ Value : Cnfg_Srvc2_Rst -------------------------'
            If ChckBx_Cnfg_Srvc2_Rst.Checked Then
                ' The service 2 reset box follows the same rule on BSET(8).
                TempUShort0 = TempUShort0 Or BSET(8)
            Else
                ' Cleared with BCLR(8) when unchecked.
                TempUShort0 = TempUShort0 And BCLR(8)
            End If

            '------------------------ Value : Cnfg_Srvc3_Rst -------------------------'
            If ChckBx_Cnfg_Srvc3_Rst.Checked Then
                ' The service 3 reset box follows the same rule on BSET(9).
                TempUShort0 = TempUShort0 Or BSET(9)
            Else
                ' Cleared with BCLR(9) when unchecked.
                TempUShort0 = TempUShort0 And BCLR(9)
            End If

            ' The engine flag word is stored only after every engine register above. If any
            ' earlier conversion throws, all eleven of these flags keep their old values in the
            ' block.
            CnfgEngPrm.BitParam(0) = TempUShort0
            ''''''''''''''''''''''''''''' End : CnfgWarns ''''''''''''''''''''''''''''''''''''

            ''''''''''''''''''''': Begin : Cnfg_SrvcMask_Anlg ''''''''''''''''''''''''''''''''''''''''''''
            '------------------ Eng_Srv_Opt_MntDone -----------------
            If ChckBx_Eng_Srv_Opt_MntDone.Checked Then
                ' Sets BSET(12) in the BitParam(3) snapshot taken at method entry. No other flag
                ' in that word changes during the method.
                TempUShort3 = TempUShort3 Or BSET(12)
            Else
                ' An unchecked box clears the flag with BCLR(12).
                TempUShort3 = TempUShort3 And BCLR(12)
            End If

            ' The value written is the word read at entry with this one flag changed. No other
            ' statement in the method writes CnfgPrgPrm.BitParam(3).
            CnfgPrgPrm.BitParam(3) = TempUShort3
            '''''''''''''''''''''''' End : Cnfg_SrvcMask_Anlg ''''''''''''''''''''''''''''''''''''''''''''

        Catch ex As Exception
            ' Same message handling as the other packers. The program flag word stored near the
            ' top stays as written even when a later step fails.
            MsgBox("GetPageEngineConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#End Region

End Class
End Namespace
