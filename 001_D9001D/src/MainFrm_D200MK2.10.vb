'------------------------------------------------------------------------------------------------ 
'  D9001D_MainFrm		Engine controller HMI	 
'													 
'------------------------------------------------------------------------------------------------ 
Option Explicit On
Option Strict On

Imports System
Imports System.IO.Ports
Imports System.Management
Imports System.Net.Sockets
Imports AxWMPLib
Imports AquaGauge
Imports System.Threading.Thread
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Security.Permissions

Namespace D9001D
    Partial Public Class MainFrm_D200MK2
        Inherits System.Windows.Forms.Form

#Region "VARIABLES"

        Public Const HarmChnIxMax As Integer = 19

        ''' <summary>
        ''' Configuration structures that the GetPage methods fill from the form controls. Each
        ''' exposes register arrays indexed by register number: SRegParam everywhere, DRegParam on
        ''' the electrical and engine ones, BitParam on the electrical one.
        ''' </summary>
        Public CnfgPrgPrm As ConfigStrctr.CnfPrmStrctr
        Public CnfgElcPrm As ConfigStrctr.ElcPrmStrctr
        Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr
        Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr

        ''' <summary>
        ''' Bit masks indexed by flag number. BSET(n) is ORed in to raise flag n, and BCLR(n) is
        ''' ANDed to drop it, so BCLR(n) must be the complement of BSET(n) or other flags get
        ''' cleared too. Both arrays must be filled before either GetPage method runs; otherwise
        ''' indexing them throws and the catch handler shows the error.
        ''' </summary>
        Private BSET() As UInt16
        Private BCLR() As UInt16

        ''' <summary>
        ''' Generator controls read only at the end of GetPageGensConfig, where their values go into
        ''' the engine, electrical and extra structures.
        ''' </summary>
        Friend WithEvents NumUpDwn_Cnfg_GnUnbVltTmr As System.Windows.Forms.NumericUpDown
        Friend WithEvents NumUpDwn_Cnfg_GnOverCurTmr As System.Windows.Forms.NumericUpDown
        Friend WithEvents NumUpDwn_Cnfg_GnUnbCurTmr As System.Windows.Forms.NumericUpDown
        Friend WithEvents NumUpDwn_Cnfg_GnOvrLdReactiveTmr As System.Windows.Forms.NumericUpDown
        Friend WithEvents NumUpDwn_Cnfg_GnOvrLdInductiveLimit As System.Windows.Forms.NumericUpDown
        Friend WithEvents NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit As System.Windows.Forms.NumericUpDown

#End Region

#Region "Structures"

        ''' <summary>
        ''' Copies every generator-page control into the register structures, encoding each value as
        ''' UInt16. Any exception stops at that point: earlier registers keep their new values,
        ''' later ones keep their old values, and the user sees a message box.
        ''' </summary>
        Private Sub GetPageGensConfig()

            Try

                ' Read-modify-write of BitParam(0), so only flags 1 to 3 change and flag 0, which
                ' GetPageMainsConfig owns, is kept.
                Dim BtDtAcssStr As UInt16
                'Board config register

                BtDtAcssStr = CnfgElcPrm.BitParam(0)

                If ChckBx_Cnfg_Gens_PhsOrdr.Checked = True Then
                    BtDtAcssStr = BtDtAcssStr Or BSET(1)
                Else
                    BtDtAcssStr = BtDtAcssStr And BCLR(1)
                End If

                ' Any level past the first entry raises the flag. Index 0 and no selection (-1)
                ' both clear it.
                If CmbBx_GensetCBAuxAlarmLevel.SelectedIndex > 0 Then
                    BtDtAcssStr = BtDtAcssStr Or BSET(2)
                Else
                    BtDtAcssStr = BtDtAcssStr And BCLR(2)
                End If

                If CmbBx_MainsCBAuxAlarmLevel.SelectedIndex > 0 Then
                    BtDtAcssStr = BtDtAcssStr Or BSET(3)
                Else
                    BtDtAcssStr = BtDtAcssStr And BCLR(3)
                End If

                CnfgElcPrm.BitParam(0) = BtDtAcssStr

                ' The hysteresis goes to the program structure's register 17, not the electrical
                ' one.
                CnfgPrgPrm.SRegParam(17) = CType(NumUpDwn_Cnfg_GnVltHys.Value, UInt16)

                CnfgElcPrm.SRegParam(0) = CType(NumUpDwn_Cnfg_GnCTPrm.Value, UInt16)
                ' Scaled by 10 to keep one decimal, so 400.5 becomes 4005. CType from Decimal
                ' rounds any further digits and throws OverflowException outside 0 to 65535.
                CnfgElcPrm.SRegParam(1) = CType(NumUpDwn_Cnfg_GnVltTrns.Value * 10, UInt16)
                CnfgElcPrm.SRegParam(2) = CType(NumUpDwn_Cnfg_GnNomVlt1.Value * 10, UInt16)
                CnfgElcPrm.SRegParam(3) = CType(NumUpDwn_Cnfg_GnNomFrq1.Value * 10, UInt16)

                CnfgElcPrm.SRegParam(4) = CType(NumUpDwn_Cnfg_GnNomVlt2.Value * 10, UInt16)
                CnfgElcPrm.SRegParam(5) = CType(NumUpDwn_Cnfg_GnNomFrq2.Value * 10, UInt16)

                ' Limits are stored as value times 10 plus 1000, so negative settings stay
                ' unsigned. For example, -5.0 becomes 950 and 10.0 becomes 1100, and anything
                ' below -100 overflows.
                CnfgElcPrm.SRegParam(12) = CType(NumUpDwn_Cnfg_GnLVltWrn.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(13) = CType(NumUpDwn_Cnfg_GnLVltShd.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(14) = CType(NumUpDwn_Cnfg_GnHVltWrn.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(15) = CType(NumUpDwn_Cnfg_GnHVltShd.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(16) = CType(NumUpDwn_Cnfg_GnVltFlTmr.Value, UInt16)

                CnfgElcPrm.SRegParam(17) = CType(NumUpDwn_Cnfg_GnLFrqWrn.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(18) = CType(NumUpDwn_Cnfg_GnLFrqShd.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(19) = CType(NumUpDwn_Cnfg_GnHFrqWrn.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(20) = CType(NumUpDwn_Cnfg_GnHFrqShd.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(21) = CType(NumUpDwn_Cnfg_GnFrqFlTmr.Value, UInt16)

                CnfgElcPrm.SRegParam(27) = CType(NumUpDwn_Cnfg_GnUnBlVlt.Value * 10, UInt16)
                ' The selected index is stored as is. With no selection it is -1, which fails the
                ' UInt16 conversion and aborts the rest of the method.
                CnfgElcPrm.SRegParam(28) = CType(CmbBx_Cnfg_GnUnBlAct.SelectedIndex, UInt16)
                CnfgElcPrm.SRegParam(29) = CType(NumUpDwn_Cnfg_GnUnBlCur.Value * 10, UInt16)
                CnfgElcPrm.SRegParam(30) = CType(CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex, UInt16)
                CnfgElcPrm.SRegParam(31) = CType(NumUpDwn_Cnfg_GnRvPwWrn.Value, UInt16)
                CnfgElcPrm.SRegParam(32) = CType(NumUpDwn_Cnfg_GnRvPwLdDmp.Value, UInt16)
                CnfgElcPrm.SRegParam(33) = CType(NumUpDwn_Cnfg_GnRvPwTmr.Value, UInt16)
                CnfgElcPrm.SRegParam(34) = CType(NumUpDwn_Cnfg_GnOvrCur1.Value, UInt16)
                CnfgElcPrm.SRegParam(35) = CType(NumUpDwn_Cnfg_GnOvrCur2.Value, UInt16)
                CnfgElcPrm.SRegParam(36) = CType(CmbBx_Cnfg_GnOvrCurAct.SelectedIndex, UInt16)
                CnfgElcPrm.SRegParam(37) = CType(NumUpDwn_Cnfg_GnOvrCurMul.Value, UInt16)
                CnfgElcPrm.SRegParam(38) = CType(NumUpDwn_Cnfg_GnOvrLdLDmp.Value, UInt16)
                CnfgElcPrm.SRegParam(39) = CType(NumUpDwn_Cnfg_GnOvrLdTmr.Value, UInt16)
                CnfgElcPrm.SRegParam(40) = CType(NumUpDwn_Cnfg_GnLdShLLim.Value, UInt16)
                CnfgElcPrm.SRegParam(41) = CType(NumUpDwn_Cnfg_GnLdShHLim.Value, UInt16)
                CnfgElcPrm.SRegParam(42) = CType(NumUpDwn_Cnfg_GnLdShAdDly.Value, UInt16)
                ' Doubled, so the register counts half-units: 1.5 becomes 3.
                CnfgElcPrm.SRegParam(43) = CType(NumUpDwn_Cnfg_GnLdShAdSbDly.Value * 2, UInt16)

                CnfgElcPrm.SRegParam(45) = CType(NumUpDwn_Cnfg_GnLnWait_Tmr.Value, UInt16)

                CnfgElcPrm.SRegParam(47) = CType(CmbBx_Cnfg_Gens_ConTyp.SelectedIndex, UInt16)

                'Boardinstellingen generatorcontactoren 
                CnfgElcPrm.SRegParam(53) = CType(NumUpDwn_Cnfg_GnCntcTrns_Tmr.Value * 10, UInt16)
                ' Contactor pulse and coil timers use the same times-10 scaling as the transfer
                ' timer above them.
                CnfgElcPrm.SRegParam(54) = CType(NumUpDwn_Cnfg_GnCntcClPls_Tmr.Value * 10, UInt16)
                CnfgElcPrm.SRegParam(55) = CType(NumUpDwn_Cnfg_GnCntcOpPls_Tmr.Value * 10, UInt16)
                CnfgElcPrm.SRegParam(56) = CType(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr.Value * 10, UInt16)
                ' The open/close failure timer is doubled like register 43, so 2.5 becomes 5.
                CnfgElcPrm.SRegParam(57) = CType(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr.Value * 2, UInt16)


                ' The multi-load add and subtract settings live in the engine structure, not the
                ' electrical one.
                CnfgEngPrm.SRegParam(73) = CType(NumUpDwn_MultiLoadSubstract.Value, UInt16)
                CnfgEngPrm.SRegParam(74) = CType(NumUpDwn_MultiLoadAdd.Value, UInt16)
                CnfgEngPrm.SRegParam(80) = CType(NumUpDwn_MultiLoadSubstractionStart.Value, UInt16)
                CnfgEngPrm.SRegParam(81) = CType(NumUpDwn_MultiLoadSubstractionWait.Value, UInt16)
                CnfgEngPrm.SRegParam(82) = CType(NumUpDwn_MultiLoadAddStart.Value, UInt16)
                CnfgEngPrm.SRegParam(83) = CType(NumUpDwn_MultiLoadAddWait.Value, UInt16)

                'Double Register
                CnfgElcPrm.DRegParam(0) = CType(NumUpDwn_Cnfg_GnNomVlt3.Value * 10, UInt16)
                ' The double-register slots are still filled through a UInt16 conversion, so they
                ' share the 0 to 65535 range of the single registers.
                CnfgElcPrm.DRegParam(1) = CType(NumUpDwn_Cnfg_GnNomFrq3.Value * 10, UInt16)
                CnfgElcPrm.DRegParam(2) = CType(NumUpDwn_Cnfg_GnOvrCur3.Value, UInt16)   '' CTPrm = -> RS232DrvrHndlr.vb of anders


                ' The third rpm value goes to the engine structure's DRegParam(0), separate from
                ' the electrical slots around it.
                CnfgEngPrm.DRegParam(0) = CType(NumUpDwn_Cnfg_Rpm3.Value, UInt16)

                CnfgElcPrm.DRegParam(4) = CType(NumUpDwn_Cnfg_GnOvrLdWarnLimit.Value, UInt16)

                ' The timers and limits declared at the top are spread over three structures and
                ' unrelated indices. Moving one needs the matching index change wherever these
                ' registers are read.
                CnfgEngPrm.SRegParam(92) = CType(NumUpDwn_Cnfg_GnUnbVltTmr.Value, UInt16)
                CnfgElcPrm.DRegParam(10) = CType(NumUpDwn_Cnfg_GnOverCurTmr.Value, UInt16) '' equals over current time delay
                CnfgEngPrm.SRegParam(91) = CType(NumUpDwn_Cnfg_GnUnbCurTmr.Value, UInt16)
                CnfgEngPrm.SRegParam(93) = CType(NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit.Value, UInt16)
                CnfgEngPrm.SRegParam(94) = CType(NumUpDwn_Cnfg_GnOvrLdInductiveLimit.Value, UInt16)
                ' The reactive overload timer is the only value written to the extra-parameter
                ' structure here.
                CnfgExtrPrm.SRegParam(15) = CType(NumUpDwn_Cnfg_GnOvrLdReactiveTmr.Value, UInt16)
            Catch ex As Exception

                ' The method name is prefixed so the user can tell which page failed. Assignments
                ' after the failing one are skipped.
                MsgBox("GetPageGensConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try

        End Sub

        ''' <summary>
        ''' Copies the mains-page controls into the electrical structure, using the same encodings
        ''' as the generator page.
        ''' </summary>
        Private Sub GetPageMainsConfig()

            Try
                Dim BtDtAcssStr As UInt16

                ' Shares BitParam(0) with GetPageGensConfig but touches only flag 0. Each method
                ' reads the current word first, so the two can run in either order.
                BtDtAcssStr = CnfgElcPrm.BitParam(0)
                If ChckBx_Cnfg_Mains_PhsOrdr.Checked = True Then
                    BtDtAcssStr = BtDtAcssStr Or BSET(0)
                Else
                    BtDtAcssStr = BtDtAcssStr And BCLR(0)
                End If

                CnfgElcPrm.BitParam(0) = BtDtAcssStr

                ' Same offset encoding as the generator limits: 10.0 becomes 1100 and -2.5 becomes
                ' 975.
                CnfgElcPrm.SRegParam(6) = CType(NumUpDwn_Cnfg_MnLVltLim.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(7) = CType(NumUpDwn_Cnfg_MnHVltLim.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(8) = CType(NumUpDwn_Cnfg_MnVltFl.Value, UInt16)
                CnfgElcPrm.SRegParam(9) = CType(NumUpDwn_Cnfg_FrqLLim.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(10) = CType(NumUpDwn_Cnfg_FrqHLim.Value * 10 + 1000, UInt16)
                CnfgElcPrm.SRegParam(11) = CType(NumUpDwn_Cnfg_FrqFlTmr.Value, UInt16)

                ' The voltage drop is scaled by 10 with no offset, so it cannot be negative.
                CnfgElcPrm.SRegParam(44) = CType(NumUpDwn_Cnfg_MnVltDrp.Value * 10, UInt16)
                ' The connection-type index is stored directly and needs a selection, or the
                ' conversion throws.
                CnfgElcPrm.SRegParam(46) = CType(CmbBx_Cnfg_Mains_ConTyp.SelectedIndex, UInt16)


                CnfgElcPrm.SRegParam(48) = CType(NumUpDwn_Cnfg_CntcTrns_Tmr2.Value * 10, UInt16)
                CnfgElcPrm.SRegParam(49) = CType(NumUpDwn_Cnfg_CntcClsPls_Tmr2.Value * 10, UInt16)
                CnfgElcPrm.SRegParam(50) = CType(NumUpDwn_Cnfg_CntcOpnPls_Tmr2.Value * 10, UInt16)
                CnfgElcPrm.SRegParam(51) = CType(NumUpDwn_Cnfg_CntcUVCoil_Tmr2.Value * 10, UInt16)
                ' Like the generator failure timer, this is doubled rather than scaled by 10.
                CnfgElcPrm.SRegParam(52) = CType(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2.Value * 2, UInt16)

            Catch ex As Exception

                ' A failure here leaves the mains registers partly updated up to the failing line.
                MsgBox("GetPageMainsConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try

        End Sub

#End Region

    End Class
End Namespace
