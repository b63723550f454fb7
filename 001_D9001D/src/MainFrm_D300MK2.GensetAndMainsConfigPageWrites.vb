' Copies the device's stored configuration registers into the generator and mains configuration
' pages of the form. Values come from the register arrays CnfgElcPrm, CnfgEngPrm, CnfgPrgPrm and
' CnfgExtrPrm, which must already be filled before either method runs. Along the way they are
' decoded: bit flags become a checkbox or a two-entry combo choice, and raw counts are divided by
' 10 or 2. Limit registers stored with a 1000 offset are shifted back before the same scaling.
Imports DT_Logo.Logo
Imports DK_MultiControls.MultiControls


Imports System.IO.Ports


Imports System.Management
Imports System.Drawing.Drawing2D

Imports System.Xml.Serialization


Namespace D9001D
Partial Public Class MainFrm_D300MK2
	Inherits System.Windows.Forms.Form

#Region "Page Configurations"

	''' <summary>
	''' Fills every generator-page control. Several registers (16, 21, 33, 39, 42, 43) feed two
	''' controls each, so both copies always show the same stored value.
	''' </summary>
	Private Sub SetPageGensConfig()
		Try
			Dim CnfgVal As Decimal = 0
			' The flag word is read once, and bits 1 to 3 are taken from this copy.
			' SetPageMainsConfig reads the same word for its own bit.
			Dim TmpUIntVal As UInt16 = CnfgElcPrm.BitParam(0)

			ChckBx_Cnfg_Gens_PhsOrdr.Checked = ChckBitOnValue(TmpUIntVal, 1)

			' A set flag selects the second entry (index 1) and a clear flag the first, so each
			' combo must keep at least two items in that order.
			If ChckBitOnValue(TmpUIntVal, 2) Then
				CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 1
			Else
				CmbBx_GensetCBAuxAlarmLevel.SelectedIndex = 0
			End If

			If ChckBitOnValue(TmpUIntVal, 3) Then
				CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 1
			Else
				CmbBx_MainsCBAuxAlarmLevel.SelectedIndex = 0
			End If

			' The raw register value is passed as the combo index, so item order in the combo must
			' match the stored codes.
			SetCmbBxIndex(CmbBx_Cnfg_Gens_ConTyp, CnfgElcPrm.SRegParam(47))

			' Tenths scaling: a register of 2300 shows as 230.0.
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt1, (CDec(CnfgElcPrm.SRegParam(2)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq1, (CDec(CnfgElcPrm.SRegParam(3)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt2, (CDec(CnfgElcPrm.SRegParam(4)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq2, (CDec(CnfgElcPrm.SRegParam(5)) / 10))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltTrns, (CDec(CnfgElcPrm.SRegParam(1)) / 10))
			' Hysteresis comes from CnfgPrgPrm, not CnfgElcPrm, and is shown unscaled.
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltHys, CnfgPrgPrm.SRegParam(17))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFl_Tmr, CnfgElcPrm.SRegParam(16))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFl_Tmr, CnfgElcPrm.SRegParam(21))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcTrns_Tmr, (CDec(CnfgElcPrm.SRegParam(53)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcClPls_Tmr, (CDec(CnfgElcPrm.SRegParam(54)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpPls_Tmr, (CDec(CnfgElcPrm.SRegParam(55)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcUVCoil_Tmr, (CDec(CnfgElcPrm.SRegParam(56)) / 10))
			' Half-unit scaling: a register of 5 shows as 2.5.
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnCntcOpClFl_Tmr, (CDec(CnfgElcPrm.SRegParam(57)) / 2))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnRevPow_Tmr, (CnfgElcPrm.SRegParam(33)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLd_Tmr, (CnfgElcPrm.SRegParam(39)))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLnWait_Tmr, (CnfgElcPrm.SRegParam(45)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAd_Dly, (CnfgElcPrm.SRegParam(42)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdAdSb_Dly, (CDec(CnfgElcPrm.SRegParam(43)) / 2))

			' Offset limits subtract 1000 before scaling. A register of 1100 gives (1100-1000)/10
			' = 10.0, and 950 gives -5.0, so the control must accept negatives. The subtraction
			' runs in the register's own type before CDec.
			CnfgVal = CDec(CnfgElcPrm.SRegParam(13) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltShd, CnfgVal)
			CnfgVal = CDec(CnfgElcPrm.SRegParam(12) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLVltWrn, CnfgVal)
			CnfgVal = CDec(CnfgElcPrm.SRegParam(14) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltWrn, CnfgVal)
			CnfgVal = CDec(CnfgElcPrm.SRegParam(15) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnHVltShd, CnfgVal)

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnVltFlTmr, CnfgElcPrm.SRegParam(16))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlVlt, (CDec(CnfgElcPrm.SRegParam(27)) / 10))
			SetCmbBxIndex(CmbBx_Cnfg_GnUnBlAct, CnfgElcPrm.SRegParam(28))

			CnfgVal = CDec(CnfgElcPrm.SRegParam(18) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqShd, CnfgVal)
			CnfgVal = CDec(CnfgElcPrm.SRegParam(17) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLFrqWrn, CnfgVal)
			CnfgVal = CDec(CnfgElcPrm.SRegParam(19) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqWrn, CnfgVal)
			CnfgVal = CDec(CnfgElcPrm.SRegParam(20) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnHFrqShd, CnfgVal)

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnFrqFlTmr, CnfgElcPrm.SRegParam(21))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTPrm, CnfgElcPrm.SRegParam(0))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur1, CnfgElcPrm.SRegParam(34))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur2, CnfgElcPrm.SRegParam(35))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCurMul, CnfgElcPrm.SRegParam(37))
			SetCmbBxIndex(CmbBx_Cnfg_GnOvrCurAct, CnfgElcPrm.SRegParam(36))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnBlCur, (CDec(CnfgElcPrm.SRegParam(29)) / 10))
			SetCmbBxIndex(CmbBx_Cnfg_GnUnBlCurAct, CnfgElcPrm.SRegParam(30))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwWrn, (CnfgElcPrm.SRegParam(31)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwLdDmp, (CnfgElcPrm.SRegParam(32)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnRvPwTmr, (CnfgElcPrm.SRegParam(33)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdLDmp, (CnfgElcPrm.SRegParam(38)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdTmr, (CnfgElcPrm.SRegParam(39)))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShLLim, (CnfgElcPrm.SRegParam(40)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShHLim, (CnfgElcPrm.SRegParam(41)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdDly, (CnfgElcPrm.SRegParam(42)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnLdShAdSbDly, (CDec(CnfgElcPrm.SRegParam(43)) / 2))


			' The multi-load settings come from CnfgEngPrm registers 73 to 83 and are shown
			' unscaled.
			SetNumUpDwnValue(NumUpDwn_MultiLoadSubstract, (CnfgEngPrm.SRegParam(73)))
			SetNumUpDwnValue(NumUpDwn_MultiLoadAdd, (CnfgEngPrm.SRegParam(74)))
			SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionStart, (CnfgEngPrm.SRegParam(80)))
			SetNumUpDwnValue(NumUpDwn_MultiLoadSubstractionWait, (CnfgEngPrm.SRegParam(81)))
			SetNumUpDwnValue(NumUpDwn_MultiLoadAddStart, (CnfgEngPrm.SRegParam(82)))
			SetNumUpDwnValue(NumUpDwn_MultiLoadAddWait, (CnfgEngPrm.SRegParam(83)))

			' The third nominal set comes from the DRegParam arrays. Voltage and frequency use
			' tenths scaling, while current and rpm are raw.
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomVlt3, (CDec(CnfgElcPrm.DRegParam(0)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnNomFrq3, (CDec(CnfgElcPrm.DRegParam(1)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrCur3, (CnfgElcPrm.DRegParam(2)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_Rpm3, (CnfgEngPrm.DRegParam(0)))

			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdWarnLimit, (CnfgElcPrm.DRegParam(4)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnbVltTmr, (CnfgEngPrm.SRegParam(92)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOverCurTmr, (CnfgElcPrm.DRegParam(10)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnUnbCurTmr, (CnfgEngPrm.SRegParam(91)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdCapacitiveLimit, CnfgEngPrm.SRegParam(93))
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdInductiveLimit, CnfgEngPrm.SRegParam(94))


			' The reactive overload timer is the only value read from CnfgExtrPrm.
			SetNumUpDwnValue(NumUpDwn_Cnfg_GnOvrLdReactiveTmr, (CnfgExtrPrm.SRegParam(15)))


		Catch ex As Exception
			' Any exception stops the remaining assignments. Controls already set keep their new
			' values, and the rest keep whatever they showed before.
			MessageBox.Show("SetPageGensConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
		End Try
	End Sub


	''' <summary>
	''' Fills the mains page the same way, using registers 6 to 11, 44 and 46 to 52. Registers 8 and
	''' 11 each feed two controls.
	''' </summary>
	Private Sub SetPageMainsConfig()
		Try
			Dim CnfgVal As Decimal = 0
			Dim TmpUIntVal As UInt16 = CnfgElcPrm.BitParam(0)

			' Mains phase order is bit 0 of the same flag word whose bits 1 to 3 the generator
			' page uses.
			ChckBx_Cnfg_Mains_PhsOrdr.Checked = ChckBitOnValue(TmpUIntVal, 0)

			' As on the generator page, the connection-type register value is used directly as the
			' combo index.
			SetCmbBxIndex(CmbBx_Cnfg_Mains_ConTyp, CnfgElcPrm.SRegParam(46))

			SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl_Tmr, (CnfgElcPrm.SRegParam(8)))
			SetNumUpDwnValue(NumUpDwn_Cnfg_MnFrqFl_Tmr, (CnfgElcPrm.SRegParam(11)))

			SetNumUpDwnValue(NumUpDwn_Cnfg_CntcTrns_Tmr2, (CDec(CnfgElcPrm.SRegParam(48)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_CntcClsPls_Tmr2, (CDec(CnfgElcPrm.SRegParam(49)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnPls_Tmr2, (CDec(CnfgElcPrm.SRegParam(50)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_CntcUVCoil_Tmr2, (CDec(CnfgElcPrm.SRegParam(51)) / 10))
			' This timer uses half-unit scaling like its generator counterpart: a register of 4
			' shows as 2.0.
			SetNumUpDwnValue(NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2, (CDec(CnfgElcPrm.SRegParam(52)) / 2))

			' The offset decode matches the generator limits: a register of 1150 shows as 15.0,
			' and one below 1000 shows as negative.
			CnfgVal = CDec(CnfgElcPrm.SRegParam(6) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_MnLVltLim, CnfgVal)
			CnfgVal = CDec(CnfgElcPrm.SRegParam(7) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_MnHVltLim, CnfgVal)

			SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltDrp, (CDec(CnfgElcPrm.SRegParam(44)) / 10))
			SetNumUpDwnValue(NumUpDwn_Cnfg_MnVltFl, CnfgElcPrm.SRegParam(8))

			CnfgVal = CDec(CnfgElcPrm.SRegParam(9) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_FrqLLim, CnfgVal)
			CnfgVal = CDec(CnfgElcPrm.SRegParam(10) - 1000) / 10
			SetNumUpDwnValue(NumUpDwn_Cnfg_FrqHLim, CnfgVal)

			SetNumUpDwnValue(NumUpDwn_Cnfg_FrqFlTmr, CnfgElcPrm.SRegParam(11))

		Catch ex As Exception
			' On failure the mains page is left partly updated, as on the generator page.
			MessageBox.Show("SetPageMainsConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
		End Try
	End Sub
#End Region

End Class
End Namespace
