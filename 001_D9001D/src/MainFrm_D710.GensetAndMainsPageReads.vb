' Copies the genset and mains configuration pages of the form into the configuration structures,
' turning each control's value into its stored register form. GetPageGensConfig and
' GetPageMainsConfig both do a read-modify-write on the same word, CnfgElcPrm.BitParam(0). The
' gens reader sets or clears mask entries 1 to 4 and the mains reader entry 0. Because each starts
' from the stored word, they can run in either order without undoing each other. Numbers are
' scaled by ten, offset by 1000 or doubled before storing.
Namespace D9001D
Partial Public Class MainFrm_D710
  Inherits System.Windows.Forms.Form

  Public Const HarmChnIxMax As Integer = 19

  ''' <summary>
  ''' Target structures filled by the page readers below; most values go to CnfgElcPrm, and
  ''' CnfgPrgPrm and CnfgEngPrm receive only a few entries.
  ''' </summary>
  Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
  Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
  Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr

  ''' <summary>
  ''' Masks indexed by bit number: the BSET entry is ORed in to set a flag, and the same BCLR entry
  ''' is ANDed in to clear it. Both arrays must be filled before either reader runs, or the first
  ''' mask access throws and the bit word is left unchanged.
  ''' </summary>
  Private BSET() As UShort
  Private BCLR() As UShort

  Private Sub GetPageGensConfig()
    Try
      ' D710 gensets panel
      ' Generators configuration page
      Dim TmpBitFld As UShort = 0
      'CNFG Configuration B5 Table , UPD 11 , PMS TAB 2
      TmpBitFld = CnfgElcPrm.BitParam(0)

      ' Each flag is written both ways, so unchecking the box clears a bit left set by an earlier
      ' read.
      If ChckBx_Cnfg_Gens_PhsOrdr.Checked = True Then
        TmpBitFld = TmpBitFld Or BSET(1) 'bit 1 CNFG Configuration
      Else
        TmpBitFld = TmpBitFld And BCLR(1)
      End If

      ' Any choice past the first list entry sets the flag; index 0, or -1 when nothing is
      ' selected, clears it.
      If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then
        TmpBitFld = TmpBitFld Or BSET(2) 'bit 2
      Else
        TmpBitFld = TmpBitFld And BCLR(2)
      End If

      If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then
        TmpBitFld = TmpBitFld Or BSET(3) 'bit 3
      Else
        TmpBitFld = TmpBitFld And BCLR(3)
      End If

      If CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex > 0 Then
        TmpBitFld = TmpBitFld Or BSET(4) 'bit 4
      Else
        TmpBitFld = TmpBitFld And BCLR(4)
      End If

      ' Written back only after all four flags are decided; bits outside this page's masks keep
      ' their stored state.
      CnfgElcPrm.BitParam(0) = TmpBitFld

      CnfgPrgPrm.SRegParam(17) = NumUpDwn_Cnfg_GnVltHys.Value

      CnfgElcPrm.SRegParam(0) = NumUpDwn_Cnfg_GnCTPrm.Value
      'gens
      CnfgElcPrm.SRegParam(1) = NumUpDwn_Cnfg_GnVltTrns.Value * 10
      CnfgElcPrm.SRegParam(2) = NumUpDwn_Cnfg_GnNomVlt1.Value * 10
      CnfgElcPrm.SRegParam(3) = NumUpDwn_Cnfg_GnNomFrq1.Value * 10
      CnfgElcPrm.SRegParam(4) = NumUpDwn_Cnfg_GnNomVlt2.Value * 10
      CnfgElcPrm.SRegParam(5) = NumUpDwn_Cnfg_GnNomFrq2.Value * 10


      ' Limits are stored times ten plus 1000, so a setting of 85 gives 85 * 10 + 1000 = 1850.
      CnfgElcPrm.SRegParam(12) = NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000
      CnfgElcPrm.SRegParam(13) = NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000
      CnfgElcPrm.SRegParam(14) = NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000
      CnfgElcPrm.SRegParam(15) = NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000
      CnfgElcPrm.SRegParam(16) = NumUpDwn_Cnfg_GnVltFlTmr.Value

      CnfgElcPrm.SRegParam(17) = NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000
      CnfgElcPrm.SRegParam(18) = NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000
      CnfgElcPrm.SRegParam(19) = NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000
      CnfgElcPrm.SRegParam(20) = NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000
      CnfgElcPrm.SRegParam(21) = NumUpDwn_Cnfg_GnFrqFlTmr.Value

      CnfgElcPrm.SRegParam(27) = NumUpDwn_Cnfg_GnUnBlVlt.Value * 10
      CnfgElcPrm.SRegParam(28) = CmbBx_Cnfg_GnUnBlAct.SelectedIndex
      CnfgElcPrm.SRegParam(29) = NumUpDwn_Cnfg_GnUnBlCur.Value * 10
      CnfgElcPrm.SRegParam(30) = CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex
      CnfgElcPrm.SRegParam(31) = NumUpDwn_Cnfg_GnRvPwWrn.Value
      CnfgElcPrm.SRegParam(32) = NumUpDwn_Cnfg_GnRvPwLdDmp.Value
      CnfgElcPrm.SRegParam(33) = NumUpDwn_Cnfg_GnRvPwTmr.Value
      CnfgElcPrm.SRegParam(34) = NumUpDwn_Cnfg_GnOvrCur1.Value
      CnfgElcPrm.SRegParam(35) = NumUpDwn_Cnfg_GnOvrCur2.Value
      CnfgElcPrm.SRegParam(36) = CmbBx_Cnfg_GnOvrCurAct.SelectedIndex
      CnfgElcPrm.SRegParam(37) = NumUpDwn_Cnfg_GnOvrCurMul.Value
      CnfgElcPrm.SRegParam(38) = NumUpDwn_Cnfg_GnOvrLdLDmp.Value
      CnfgElcPrm.SRegParam(39) = NumUpDwn_Cnfg_GnOvrLdTmr.Value

      CnfgElcPrm.SRegParam(40) = NumUpDwn_Cnfg_GnLdShLLim.Value
      CnfgElcPrm.SRegParam(41) = NumUpDwn_Cnfg_GnLdShHLim.Value
      CnfgElcPrm.SRegParam(42) = NumUpDwn_Cnfg_GnLdShAdDly.Value
      ' This delay is stored doubled, so a setting of 3 is written as 6; the open/close failure
      ' timers at SRegParam(57) and (52) use the same factor.
      CnfgElcPrm.SRegParam(43) = NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2      'D706 MAR 29

      CnfgElcPrm.SRegParam(45) = NumUpDwn_Cnfg_GnLnWait_Tmr.Value

      CnfgElcPrm.SRegParam(47) = CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
      CnfgElcPrm.SRegParam(53) = NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10
      CnfgElcPrm.SRegParam(54) = NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10
      CnfgElcPrm.SRegParam(55) = NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10
      CnfgElcPrm.SRegParam(56) = NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10
      CnfgElcPrm.SRegParam(57) = NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2

      ' These load-step settings go to the engine structure rather than the electrical one and are
      ' stored unscaled.
      CnfgEngPrm.SRegParam(73) = NumUpDwn_MultiLoadSubstract.Value
      CnfgEngPrm.SRegParam(74) = NumUpDwn_MultiLoadAdd.Value
      CnfgEngPrm.SRegParam(80) = NumUpDwn_MultiLoadSubstractionStart.Value
      CnfgEngPrm.SRegParam(81) = NumUpDwn_MultiLoadSubstractionWait.Value
      CnfgEngPrm.SRegParam(82) = NumUpDwn_MultiLoadAddStart.Value
      CnfgEngPrm.SRegParam(83) = NumUpDwn_MultiLoadAddWait.Value


      'fixed setpoints
      ' gensets
      CnfgElcPrm.DRegParam(0) = NumUpDwn_Cnfg_GnNomVlt3.Value * 10

      ' Third nominal frequency, scaled by ten like the first two; DRegParam(3) is left to
      ' GetPageMainsConfig.
      CnfgElcPrm.DRegParam(1) = NumUpDwn_Cnfg_GnNomFrq3.Value * 10

      CnfgElcPrm.DRegParam(2) = NumUpDwn_Cnfg_GnOvrCur3.Value
      CnfgEngPrm.DRegParam(0) = NumUpDwn_Cnfg_Rpm3.Value
      CnfgElcPrm.DRegParam(4) = NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value

      CnfgElcPrm.DRegParam(5) = NumUpDwn_Cnfg_GnEarthCurRatio.Value
      ' The channel is stored as its list position.
      CnfgElcPrm.DRegParam(6) = CmbBx_Cnfg_GnEarthCurChn.SelectedIndex
      CnfgElcPrm.DRegParam(7) = NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value
      CnfgElcPrm.DRegParam(8) = NumUpDwn_Cnfg_GnEarthCurFltDly.Value

    Catch ex As Exception
      ' An error stops the copy at the failing line, and assignments made before it stay in the
      ' structures. The message appears only when MsgBoxFlg is set.
      If MsgBoxFlg = True Then MsgBox("GetPageGensConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
    End Try
  End Sub
  ''' <summary>
  ''' Reads the mains page the same way, touching only mask entry 0 of the shared bit word and the
  ''' mains entries of SRegParam and DRegParam.
  ''' </summary>
  Private Sub GetPageMainsConfig()
    Try
      Dim TmpBitFld As UShort = 0
      'CNFG Configuration B5 Table , UPD 11 , PMS TAB 2
      TmpBitFld = CnfgElcPrm.BitParam(0)

      If ChckBx_Cnfg_Mains_PhsOrdr.Checked = True Then
        TmpBitFld = TmpBitFld Or BSET(0)
      Else
        TmpBitFld = TmpBitFld And BCLR(0)
      End If

      CnfgElcPrm.BitParam(0) = TmpBitFld


      ' Mains limits use the genset encoding, times ten plus 1000: 90 becomes 1900.
      CnfgElcPrm.SRegParam(6) = NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000
      CnfgElcPrm.SRegParam(7) = NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000
      CnfgElcPrm.SRegParam(8) = NumUpDwn_Cnfg_MnVltFl.Value

      CnfgElcPrm.SRegParam(9) = NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000
      CnfgElcPrm.SRegParam(10) = NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000
      CnfgElcPrm.SRegParam(11) = NumUpDwn_Cnfg_FrqFlTmr.Value
      CnfgElcPrm.SRegParam(44) = NumUpDwn_Cnfg_MnVltDrp.Value * 10

      CnfgElcPrm.SRegParam(46) = CmbBx_Cnfg_Mains_ConTyp.SelectedIndex

      CnfgElcPrm.SRegParam(48) = NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10
      CnfgElcPrm.SRegParam(49) = NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10
      CnfgElcPrm.SRegParam(50) = NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10
      CnfgElcPrm.SRegParam(51) = NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10
      ' Doubled, like its genset counterpart at SRegParam(57).
      CnfgElcPrm.SRegParam(52) = NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2

      CnfgElcPrm.DRegParam(3) = NumUpDwn_Cnfg_MainsCTPrm.Value

    Catch ex As Exception
      If MsgBoxFlg = True Then MsgBox("GetPageMainsConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
    End Try
  End Sub

End Class
End Namespace
