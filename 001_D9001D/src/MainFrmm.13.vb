' Copies the generator and mains configuration pages of the form into three parameter structures
' as unsigned 16-bit register values. GetPageGensConfig and GetPageMainsConfig each read the
' shared flag word CnfgElcPrm.BitParam(0), change only their own bits through the BSET/BCLR masks,
' and write it back. They then fill SRegParam and DRegParam slots, often scaled by 10 or 2 or
' offset by 1000. The two pages write disjoint slots, so they can run in either order. Any
' conversion or indexing error is caught and shown in a message box.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form

#Region " THE END"

#Region " DECLARATIONS, VARIABLES and CONSTANTS"
    Public Const HarmChnIxMax As Int32 = 19        ' Based On D9000 Data Strcture
#End Region

#Region " PARAMETERS"

    ''' <summary>
    ''' Receives only slot 17 (SRegParam(14 + 3)) from the generator page; the rest of the page goes
    ''' to CnfgElcPrm and CnfgEngPrm.
    ''' </summary>
    Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
    Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
    ''' <summary>
    ''' Receives the multi-engine load values and the third speed setting from the generator page.
    ''' </summary>
    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr

#End Region

#Region " NICHT FERTIG - "
    ' -------------------------------------------------------------------------------------------------------------------------------------------------
    Private BSET() As UInt16
    ''' <summary>
    ''' BSET(i) is ORed in to set a flag and BCLR(i) is ANDed in to clear it, so BCLR(i) must be the
    ''' bitwise complement of BSET(i) for a checkbox to toggle one bit only. Indices 0 to 4 are used
    ''' below, so both arrays need at least five entries before either page is read; otherwise the
    ''' exception ends up in the method's Catch.
    ''' </summary>
    Private BCLR() As UInt16
#End Region

#Region "#Cnfg_Gens"
    ''' <summary>
    ''' Declared WithEvents so event handlers can attach with Handles clauses; the page-reading
    ''' methods below only read their Value.
    ''' </summary>
    Friend WithEvents NumUpDwn_Cnfg_GnLVltShd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnLVltWrn As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnHFrqShd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnHFrqWrn As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnLFrqShd As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnLFrqWrn As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_MnHVltLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_MnLVltLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_FrqHLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_FrqLLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Rpm3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnNomFrq3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnNomVlt3 As System.Windows.Forms.NumericUpDown
#End Region

#Region "#Cnfg_Mains"
#End Region

#Region " PARAMETER PAGES HANDLING"

    ''' <summary>
    ''' Reads the generator page into the parameter structures; it must run before the structures
    ''' are used, or they keep their previous values.
    ''' </summary>
    Private Sub GetPageGensConfig()
        Dim MskSwtchRegNew As UInt16
        ' Any exception jumps to the Catch and ends the page: registers assigned before the
        ' failing line keep their new values, later ones keep their old values, and the error is
        ' shown to the user.
        Try
            '------- FuGen ---------------------------
            '---- 1st highest byte (b15-b8) --- AD8 - AD15 --------------------------------
            ' Bit9 = AD9  : Eingang 11       0 = Deaktiviert     1 = Freigabe  
            ' Bit12 = AD12 : Eingang 20      0 = Alarm           1 = Warnung
            '---- 2nd lowest byte (b7-b0) ---- AD0 - AD7 ----------------------------------
            ' Bit2 = AD2 : Eingang 15        0 = Deaktiviert     1 = Freigabe    
            ' von AD8 - AD15, wenn CmbBx_Inputs_MainsCB_Status im Vergleich zum Wert 3 (MCB) beim Click_Event
            ' geaendert wird, also wird den Inputs-Cmb.value "3" zugewiesen, wird AD15 zugeteilt
            ' und CmbBx_Inputs_GCBCB_Status aktiviert.
            ' Folgend werden die verschiedenen Parameter class. in SRegParams(); DRegParams(); XRegParams();
            ' und BitParams() hineingeschrieben, ASTamp ist die Arraygroesse ------------------------------------------------------
            ' Oebere Bytes von SwchReg oder Inputs_0 im Visual Basic
            MskSwtchRegNew = CnfgElcPrm.BitParam(0)
            ' Bit 1 mirrors the generator phase-order checkbox. BitParam(0) is read first so that
            ' bit 0, which the mains page owns, survives.
            If ChckBx_Cnfg_Gens_PhsOrdr.Checked = True Then
                MskSwtchRegNew = CUShort(MskSwtchRegNew Or BSET(1))
            Else
                MskSwtchRegNew = CUShort(MskSwtchRegNew And BCLR(1))
            End If
            ' Any choice other than the first one (SelectedIndex > 0) sets the bit. Index 0 clears
            ' it, and so does -1, which means no selection.
            If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then
                MskSwtchRegNew = CUShort(MskSwtchRegNew Or BSET(2))
            Else
                MskSwtchRegNew = CUShort(MskSwtchRegNew And BCLR(2))
            End If
            If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then
                MskSwtchRegNew = CUShort(MskSwtchRegNew Or BSET(3))
            Else
                MskSwtchRegNew = CUShort(MskSwtchRegNew And BCLR(3))
            End If
            If CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex > 0 Then
                MskSwtchRegNew = CUShort(MskSwtchRegNew Or BSET(4))
            Else
                MskSwtchRegNew = CUShort(MskSwtchRegNew And BCLR(4))
            End If
            ' Written back once, after all four bits are decided, so a failure in the middle
            ' leaves the stored word unchanged.
            CnfgElcPrm.BitParam(0) = MskSwtchRegNew
            '---- Gens ------------------------------------------------------------------------
            CnfgPrgPrm.SRegParam(14 + 3) = CUShort(NumUpDwn_Cnfg_GnVltHys.Value)                      ' Voltage Hysteris
            ' CT primary is stored unscaled, while the values that follow are stored in tenths:
            ' 23.5 becomes 235. CUShort rounds a Decimal to the nearest integer, and a result
            ' outside 0..65535 raises OverflowException.
            CnfgElcPrm.SRegParam(0) = CUShort(NumUpDwn_Cnfg_GnCTPrm.Value)
            CnfgElcPrm.SRegParam(1) = CUShort(NumUpDwn_Cnfg_GnVltTrns.Value * 10)
            CnfgElcPrm.SRegParam(2) = CUShort(NumUpDwn_Cnfg_GnNomVlt1.Value * 10)
            CnfgElcPrm.SRegParam(3) = CUShort(NumUpDwn_Cnfg_GnNomFrq1.Value * 10)
            CnfgElcPrm.SRegParam(4) = CUShort(NumUpDwn_Cnfg_GnNomVlt2.Value * 10)
            CnfgElcPrm.SRegParam(5) = CUShort(NumUpDwn_Cnfg_GnNomFrq2.Value * 10)

            ' The limits are kept as tenths plus 1000 so negative settings fit an unsigned
            ' register: -5.0 becomes 950 and 10.0 becomes 1100. That gives a usable range of
            ' -100.0 to 6453.5.
            CnfgElcPrm.SRegParam(10 + 2) = CUShort(NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10 + 3) = CUShort(NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10 + 4) = CUShort(NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10 + 5) = CUShort(NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10 + 6) = CUShort(NumUpDwn_Cnfg_GnVltFlTmr.Value)
            CnfgElcPrm.SRegParam(10 + 7) = CUShort(NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10 + 8) = CUShort(NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10 + 9) = CUShort(NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10 + 10) = CUShort(NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(10 + 11) = CUShort(NumUpDwn_Cnfg_GnFrqFlTmr.Value)
            CnfgElcPrm.SRegParam(10 + 17) = CUShort(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10)
            ' A combo index is assigned without an explicit conversion; if nothing is selected, -1
            ' cannot become a UInt16 and the exception stops the rest of the page.
            CnfgElcPrm.SRegParam(10 + 18) = CmbBx_Cnfg_GnUnBlAct.SelectedIndex
            CnfgElcPrm.SRegParam(10 + 19) = CUShort(NumUpDwn_Cnfg_GnUnBlCur.Value * 10)
            CnfgElcPrm.SRegParam(10 + 20) = CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex
            CnfgElcPrm.SRegParam(10 + 21) = CUShort(NumUpDwn_Cnfg_GnRvPwWrn.Value)
            CnfgElcPrm.SRegParam(10 + 22) = CUShort(NumUpDwn_Cnfg_GnRvPwLdDmp.Value)
            CnfgElcPrm.SRegParam(10 + 23) = CUShort(NumUpDwn_Cnfg_GnRvPwTmr.Value)
            ' Overcurrent steps stay unscaled, unlike the voltage and frequency values above.
            CnfgElcPrm.SRegParam(10 + 24) = CUShort(NumUpDwn_Cnfg_GnOvrCur1.Value)               ' should not be scaled
            CnfgElcPrm.SRegParam(10 + 25) = CUShort(NumUpDwn_Cnfg_GnOvrCur2.Value)   'should not be Scaled 
            CnfgElcPrm.SRegParam(10 + 26) = CmbBx_Cnfg_GnOvrCurAct.SelectedIndex
            CnfgElcPrm.SRegParam(10 + 27) = CUShort(NumUpDwn_Cnfg_GnOvrCurMul.Value)
            CnfgElcPrm.SRegParam(10 + 28) = CUShort(NumUpDwn_Cnfg_GnOvrLdLDmp.Value)
            CnfgElcPrm.SRegParam(10 + 29) = CUShort(NumUpDwn_Cnfg_GnOvrLdTmr.Value)
            CnfgElcPrm.SRegParam(10 + 30) = CUShort(NumUpDwn_Cnfg_GnLdShLLim.Value)
            CnfgElcPrm.SRegParam(10 + 31) = CUShort(NumUpDwn_Cnfg_GnLdShHLim.Value)
            CnfgElcPrm.SRegParam(10 + 32) = CUShort(NumUpDwn_Cnfg_GnLdShAdDly.Value)
            ' Doubled, so the register counts half units: 2.5 becomes 5.
            CnfgElcPrm.SRegParam(10 + 33) = CUShort(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2)
            CnfgElcPrm.SRegParam(10 + 35) = CUShort(NumUpDwn_Cnfg_GnLnWait_Tmr.Value)
            CnfgElcPrm.SRegParam(10 + 37) = CmbBx_Cnfg_Gens_ConTyp.SelectedIndex
            ' Contactor timers are stored in tenths: 0.3 becomes 3. The open/close failure timer
            ' on the next lines is doubled instead.
            CnfgElcPrm.SRegParam(10 + 43) = CUShort(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(10 + 44) = CUShort(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(10 + 45) = CUShort(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(10 + 46) = CUShort(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10)
            CnfgElcPrm.SRegParam(10 + 47) = CUShort(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2)
            ' ----- MultiEng Load Parameter -----------------
            CnfgEngPrm.SRegParam(73) = CUShort(NumUpDwn_MultiLoadSubstract.Value)
            ' Multi-engine load values go to engine slots 73, 74 and 80 to 83, apart from the
            ' electrical registers.
            CnfgEngPrm.SRegParam(74) = CUShort(NumUpDwn_MultiLoadAdd.Value)
            CnfgEngPrm.SRegParam(80) = CUShort(NumUpDwn_MultiLoadSubstractionStart.Value)
            CnfgEngPrm.SRegParam(81) = CUShort(NumUpDwn_MultiLoadSubstractionWait.Value)
            CnfgEngPrm.SRegParam(82) = CUShort(NumUpDwn_MultiLoadAddStart.Value)
            CnfgEngPrm.SRegParam(83) = CUShort(NumUpDwn_MultiLoadAddWait.Value)
            '---------------------------------------
            CnfgElcPrm.DRegParam(0) = CUShort(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            ' The third nominal set uses DRegParam 0 and 1; slot 3 is left for the mains CT
            ' primary written by GetPageMainsConfig.
            CnfgElcPrm.DRegParam(1) = CUShort(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
            CnfgElcPrm.DRegParam(2) = CUShort(NumUpDwn_Cnfg_GnOvrCur3.Value)
            ' The third speed setting goes to the engine structure's DRegParam(0), not the
            ' electrical one.
            CnfgEngPrm.DRegParam(0) = CUShort(NumUpDwn_Cnfg_Rpm3.Value)
            CnfgElcPrm.DRegParam(4) = CUShort(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value)
            CnfgElcPrm.DRegParam(5) = CUShort(NumUpDwn_Cnfg_GnEarthCurRatio.Value)
            ' An explicit CUShort on SelectedIndex still fails for -1, so an empty earth-current
            ' channel box aborts the remaining two writes.
            CnfgElcPrm.DRegParam(6) = CUShort(CmbBx_Cnfg_GnEarthCurChn.SelectedIndex)
            CnfgElcPrm.DRegParam(7) = CUShort(NumUpDwn_Cnfg_GnEarthCurAlmLmt.Value)
            CnfgElcPrm.DRegParam(8) = CUShort(NumUpDwn_Cnfg_GnEarthCurFltDly.Value)

        Catch ex As Exception
            ' The method name is put before the message so the user can tell which page failed to
            ' convert.
            MsgBox("GetPageGensConfig() : ---> " + ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try

    End Sub
    '-------------------------------------
    Private Sub GetPageMainsConfig()
        ' Reads the mains page; it writes SRegParam 6 to 11, 44, 46 and 48 to 52 plus
        ' DRegParam(3), none of which the generator page uses.
        Dim MskSwtchRegNew As UInt16
        Try
            '---- 1st highest byte (b15-b8) --- AD8 - AD15 --------------------------------
            ' Bit8 = AD8  : Eingang 7        0 = Keine Reaktion  1 - inV umschaltung bei naechsten start.
            '---------- Mains -------------------------------------------------------------
            MskSwtchRegNew = CnfgElcPrm.BitParam(0) ' Lesen high- und Low-Byte
            ' Bit 0 carries the mains phase-order flag; bits 1 to 4 from the generator page are
            ' kept because the word is read before it is changed.
            If ChckBx_Cnfg_Mains_PhsOrdr.Checked = True Then
                MskSwtchRegNew = CUShort(MskSwtchRegNew Or BSET(0))
            Else
                MskSwtchRegNew = CUShort(MskSwtchRegNew And BCLR(0))
            End If
            CnfgElcPrm.BitParam(0) = MskSwtchRegNew ' Schreiben High- und Lowbyte Adr_23
            '--------------------------------------
            CnfgElcPrm.SRegParam(2 + 4) = CUShort(NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000)
            ' Uses the same tenths-plus-1000 encoding as the generator limits: 110.0 becomes 2100.
            CnfgElcPrm.SRegParam(2 + 5) = CUShort(NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(2 + 6) = CUShort(NumUpDwn_Cnfg_MnVltFl.Value)
            CnfgElcPrm.SRegParam(2 + 7) = CUShort(NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000)
            CnfgElcPrm.SRegParam(2 + 8) = CUShort(NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000)
            ' Timers without scaling are stored as entered.
            CnfgElcPrm.SRegParam(2 + 9) = CUShort(NumUpDwn_Cnfg_FrqFlTmr.Value)
            CnfgElcPrm.SRegParam(10 + 34) = CUShort(NumUpDwn_Cnfg_MnVltDrp.Value * 10)
            ' As on the generator page, an unselected combo box (-1) cannot convert and ends the
            ' method here.
            CnfgElcPrm.SRegParam(10 + 36) = CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
            CnfgElcPrm.SRegParam(10 + 38) = CUShort(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(10 + 39) = CUShort(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(10 + 40) = CUShort(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10)
            CnfgElcPrm.SRegParam(10 + 41) = CUShort(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10)
            ' Doubled like its generator counterpart, for half-unit resolution.
            CnfgElcPrm.SRegParam(10 + 42) = CUShort(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2)

            ' Mains CT primary, stored unscaled in the DRegParam slot the generator page skips.
            CnfgElcPrm.DRegParam(3) = CUShort(NumUpDwn_Cnfg_MainsCTPrm.Value)

        Catch ex As Exception
            ' Errors are reported but not raised again, so the caller cannot tell that the
            ' structures were only partly updated.
            MsgBox("GetPageMainsConfig() : ---> " + ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
