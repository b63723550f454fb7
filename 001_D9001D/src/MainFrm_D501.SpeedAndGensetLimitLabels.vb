' Turns the percentage offsets set in numeric up-down controls into absolute limit values, and
' shows them in labels for engine speed, generator voltage and generator frequency across three
' nominal sets. NomValSet reads one nominal set of voltage, frequency and rpm from the controls.
' Each of the three limit routines calls it for sets 0, 1 and 2, applies nominal plus nominal
' times percent over 100, and writes one label per set. RowIx picks one of four limit rows, 0 to
' 3, and 255 refreshes all four. RfrshDisplydVal echoes raw parameter values and their products
' with the GnVltTrns control. Nothing is cached: every value is read from the controls at call
' time, so a caller must run the matching routine again after a control changes or the labels go
' stale.
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region "Routines"
#Region "Supply Sensing"
    ''' <summary>
    ''' Shows the rpm limits for one row, or for all four rows when RowIx is 255. It takes element 2
    ''' of each nominal set and applies the percentage in that row's up-down control. The offset is
    ''' always added, so a lower limit comes from a negative control value. For example, a nominal
    ''' of 1500 with -10 gives 1500 + 1500 * -10 / 100 = 1350, and "{0:0}" shows it as "1350",
    ''' rounding away any fraction.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)
        ' The three-element arrays allocated here are replaced by the arrays NomValSet returns, so
        ' their sizes here have no effect.
        Dim Vals1(2) As Decimal
        Dim Vals2(2) As Decimal
        Dim Vals3(2) As Decimal
        Vals1 = NomValSet(0)
        Vals2 = NomValSet(1)
        Vals3 = NomValSet(2)

        Dim VltRpmPrc, VltRpmPrc2, VltRpmPrc3, VltRpmLM1, VltRpmLM2, VltRpmLM3 As Decimal
        VltRpmPrc = Vals1(2)
        VltRpmPrc2 = Vals2(2)
        VltRpmPrc3 = Vals3(2)
        ' The limit variables start at the nominal values. Each Case overwrites them before it
        ' displays anything, and if RowIx matches no Case, no label is touched.
        VltRpmLM1 = VltRpmPrc
        VltRpmLM2 = VltRpmPrc2
        VltRpmLM3 = VltRpmPrc3
        ' Rows 0 to 3 use the ShtDwnLLim, WrnLLim, WrnHLim and ShtDwnHLim controls in that order.
        ' Each row writes its _Val, _Val1 and _Val2 labels for nominal sets 0, 1 and 2.
        Select Case RowIx
            Case 0 'Sht Dwn LLim
                ' All arithmetic stays in Decimal because the control values are Decimal, so a
                ' percentage such as 12.5 is applied exactly before the label rounds the result.
                VltRpmLM1 = VltRpmPrc + (VltRpmPrc * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", VltRpmLM1)
                VltRpmLM2 = VltRpmPrc2 + (VltRpmPrc2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", VltRpmLM2)
                VltRpmLM3 = VltRpmPrc3 + (VltRpmPrc3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", VltRpmLM3)
            Case 1 'Wrn LLim
                VltRpmLM1 = VltRpmPrc + (VltRpmPrc * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", VltRpmLM1)
                VltRpmLM2 = VltRpmPrc2 + (VltRpmPrc2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", VltRpmLM2)
                VltRpmLM3 = VltRpmPrc3 + (VltRpmPrc3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", VltRpmLM3)
            Case 2 'Wrn HLim
                VltRpmLM1 = VltRpmPrc + (VltRpmPrc * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", VltRpmLM1)
                VltRpmLM2 = VltRpmPrc2 + (VltRpmPrc2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", VltRpmLM2)
                VltRpmLM3 = VltRpmPrc3 + (VltRpmPrc3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", VltRpmLM3)
            Case 3 'Sht Dwn HLim
                VltRpmLM1 = VltRpmPrc + (VltRpmPrc * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", VltRpmLM1)
                VltRpmLM2 = VltRpmPrc2 + (VltRpmPrc2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", VltRpmLM2)
                VltRpmLM3 = VltRpmPrc3 + (VltRpmPrc3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", VltRpmLM3)
            ' Repeats rows 0 to 3 in sequence with the same formulas. The limit variables are
            ' reused for each row, so only the labels keep the four sets of results.
            Case 255
                VltRpmLM1 = VltRpmPrc + (VltRpmPrc * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", VltRpmLM1)
                VltRpmLM2 = VltRpmPrc2 + (VltRpmPrc2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", VltRpmLM2)
                VltRpmLM3 = VltRpmPrc3 + (VltRpmPrc3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", VltRpmLM3)
                ' From here the variables hold the WrnLLim results; the ShtDwnLLim values written
                ' above survive only in their labels.
                VltRpmLM1 = VltRpmPrc + (VltRpmPrc * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", VltRpmLM1)
                VltRpmLM2 = VltRpmPrc2 + (VltRpmPrc2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", VltRpmLM2)
                VltRpmLM3 = VltRpmPrc3 + (VltRpmPrc3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", VltRpmLM3)
                VltRpmLM1 = VltRpmPrc + (VltRpmPrc * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", VltRpmLM1)
                VltRpmLM2 = VltRpmPrc2 + (VltRpmPrc2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", VltRpmLM2)
                VltRpmLM3 = VltRpmPrc3 + (VltRpmPrc3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", VltRpmLM3)
                VltRpmLM1 = VltRpmPrc + (VltRpmPrc * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", VltRpmLM1)
                VltRpmLM2 = VltRpmPrc2 + (VltRpmPrc2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", VltRpmLM2)
                VltRpmLM3 = VltRpmPrc3 + (VltRpmPrc3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", VltRpmLM3)
        End Select
        Exit Sub
    End Sub
    ''' <summary>
    ''' Echoes the raw parameter values in their _PrmVal and _DspVal labels, then shows each value
    ''' scaled by the GnVltTrns control in the _Dsp labels. GnVltTrns and the two nominal voltages
    ''' are shown with one decimal, while the hysteresis and CrnkCt values are shown as whole
    ''' numbers.
    ''' </summary>
    Private Sub RfrshDisplydVal()
        Dim RetVal As Decimal = 0
        ' RetVal is reused for every label, so each assignment must come right before the label it
        ' feeds.
        RetVal = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", RetVal)
        RetVal = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", RetVal)

        RetVal = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", RetVal)

        RetVal = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", RetVal)

        RetVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", RetVal)

        '------------------------------
        RetVal = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        ' The value just computed is the GnNomVlt1 control multiplied by GnVltTrns. For example,
        ' 230.0 times 2.0 gives 460.0, shown as "460.0".
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", RetVal)

        RetVal = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", RetVal)

        ' Hysteresis and CrnkCt follow the same multiply-then-format pattern, but "{0:0}" rounds
        ' the product to a whole number; 2 times 1.5 gives 3.0, shown as "3".
        RetVal = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", RetVal)

        RetVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", RetVal)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Builds a new three-element array for one nominal set. Element 0 is GnNomVltN, element 1 is
    ''' GnNomFrqN and element 2 is RpmN, where N is Slct + 1. For a Slct outside 0 to 2 no Case
    ''' matches and the array keeps its default zeros. The three limit routines read element 0 for
    ''' voltage, element 1 for frequency and element 2 for rpm, so this order must not change.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()
        Dim RetVal(2) As Decimal
        Select Case Slct
            Case 0
                RetVal(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                RetVal(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                RetVal(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                RetVal(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                RetVal(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                RetVal(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                RetVal(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                RetVal(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                RetVal(2) = NumUpDwn_Cnfg_Rpm3.Value
        End Select
        Return RetVal
    End Function
    ''' <summary>
    ''' Shows the voltage limits for one row, or for all four when RowIx is 255. Each label pair
    ''' gets an LN value and an LL value. LN is the nominal voltage times GnVltTrns, shifted by the
    ''' row's percentage. LL is that LN value multiplied by the class's CoefPhNTPhPh factor.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        Dim Vals1(2) As Decimal
        Dim Vals2(2) As Decimal
        Dim Vals3(2) As Decimal
        Vals1 = NomValSet(0)
        Vals2 = NomValSet(1)
        Vals3 = NomValSet(2)

        ' VltLN, VltLN1 and VltLN2 pair with VltLL1, VltLL2 and VltLL3 respectively. The suffixes
        ' differ by one, so check the pairing before changing any line below.
        Dim VltNom, VltNom1, VltNom2, VltLN, VltLN1, VltLN2, VltLL1, VltLL2, VltLL3 As Decimal
        ' The scaling by GnVltTrns happens before the percentage, so both LN and LL limits follow
        ' it. For example, a nominal of 230 with a multiplier of 1 and -15 percent gives 230 -
        ' 34.5 = 195.5.
        VltNom = Vals1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        VltNom1 = Vals2(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        VltNom2 = Vals3(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        ' Rows 0 to 3 use the GnLVltShd, GnLVltWrn, GnHVltWrn and GnHVltShd controls. Each row
        ' fills the unsuffixed, 1 and 2 label sets for nominal sets 0, 1 and 2.
        Select Case RowIx
            Case 0 'Sht Dwn LLim
                VltLN = VltNom + (VltNom * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ' CDbl turns the Decimal LN value into a Double for the multiplication. The Double
                ' product is then converted back on assignment to the Decimal variable, so LL
                ' carries Double precision before it is formatted.
                VltLL1 = CDbl(VltLN) * CoefPhNTPhPh
                VltLN1 = VltNom1 + (VltNom1 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                VltLL2 = CDbl(VltLN1) * CoefPhNTPhPh
                VltLN2 = VltNom2 + (VltNom2 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                VltLL3 = CDbl(VltLN2) * CoefPhNTPhPh

                ' Labels are written only after all six values are computed. Both LN and LL are
                ' shown with one decimal, so 195.5 appears as "195.5".
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", VltLN)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", VltLL1)
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", VltLN1)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", VltLL2)
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", VltLN2)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", VltLL3)

            Case 1 'Wrn LLim
                VltLN = VltNom + (VltNom * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VltLL1 = CDbl(VltLN) * CoefPhNTPhPh
                VltLN1 = VltNom1 + (VltNom1 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VltLL2 = CDbl(VltLN1) * CoefPhNTPhPh
                VltLN2 = VltNom2 + (VltNom2 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VltLL3 = CDbl(VltLN2) * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", VltLN)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", VltLL1)
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", VltLN1)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", VltLL2)
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", VltLN2)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", VltLL3)

            Case 2 'Wrn HLim
                VltLN = VltNom + (VltNom * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VltLL1 = CDbl(VltLN) * CoefPhNTPhPh
                VltLN1 = VltNom1 + (VltNom1 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VltLL2 = CDbl(VltLN1) * CoefPhNTPhPh
                VltLN2 = VltNom2 + (VltNom2 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VltLL3 = CDbl(VltLN2) * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", VltLN)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", VltLL1)
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", VltLN1)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", VltLL2)
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", VltLN2)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", VltLL3)

            Case 3 'Sht Dwn HLim
                VltLN = VltNom + (VltNom * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VltLL1 = CDbl(VltLN) * CoefPhNTPhPh
                VltLN1 = VltNom1 + (VltNom1 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VltLL2 = CDbl(VltLN1) * CoefPhNTPhPh
                VltLN2 = VltNom2 + (VltNom2 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VltLL3 = CDbl(VltLN2) * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", VltLN)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", VltLL1)
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", VltLN1)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", VltLL2)
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", VltLN2)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", VltLL3)

            ' Recomputes and writes all four rows in order, reusing the same nine variables. Each
            ' block must finish writing its labels before the next block overwrites the variables.
            Case 255
                VltLN = VltNom + (VltNom * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                VltLL1 = CDbl(VltLN) * CoefPhNTPhPh
                VltLN1 = VltNom1 + (VltNom1 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                VltLL2 = CDbl(VltLN1) * CoefPhNTPhPh
                VltLN2 = VltNom2 + (VltNom2 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                VltLL3 = CDbl(VltLN2) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", VltLN)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", VltLL1)
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", VltLN1)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", VltLL2)
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", VltLN2)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", VltLL3)

                ' This block reuses the variables for the WrnLLim row. The shutdown values from
                ' the block above remain only in their labels.
                VltLN = VltNom + (VltNom * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VltLL1 = CDbl(VltLN) * CoefPhNTPhPh
                VltLN1 = VltNom1 + (VltNom1 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VltLL2 = CDbl(VltLN1) * CoefPhNTPhPh
                VltLN2 = VltNom2 + (VltNom2 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VltLL3 = CDbl(VltLN2) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", VltLN)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", VltLL1)
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", VltLN1)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", VltLL2)
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", VltLN2)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", VltLL3)

                VltLN = VltNom + (VltNom * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VltLL1 = CDbl(VltLN) * CoefPhNTPhPh
                VltLN1 = VltNom1 + (VltNom1 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VltLL2 = CDbl(VltLN1) * CoefPhNTPhPh
                VltLN2 = VltNom2 + (VltNom2 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VltLL3 = CDbl(VltLN2) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", VltLN)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", VltLL1)
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", VltLN1)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", VltLL2)
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", VltLN2)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", VltLL3)

                VltLN = VltNom + (VltNom * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VltLL1 = CDbl(VltLN) * CoefPhNTPhPh
                VltLN1 = VltNom1 + (VltNom1 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VltLL2 = CDbl(VltLN1) * CoefPhNTPhPh
                VltLN2 = VltNom2 + (VltNom2 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VltLL3 = CDbl(VltLN2) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", VltLN)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", VltLL1)
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", VltLN1)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", VltLL2)
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", VltLN2)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", VltLL3)
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Shows the frequency limits for one row, or for all four when RowIx is 255. It takes element
    ''' 1 of each nominal set directly, with no GnVltTrns scaling, and applies the row's percentage.
    ''' For example, a nominal of 50 with -5 gives 50 - 2.5 = 47.5, shown as "47.5" by "{0:0.0}".
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        Dim Vals1(2) As Decimal
        Dim Vals2(2) As Decimal
        Dim Vals3(2) As Decimal
        Vals1 = NomValSet(0)
        Vals2 = NomValSet(1)
        Vals3 = NomValSet(2)

        Dim FrqNom1, FrqNom2, FrqNom3, FrqLL1, FrqLL2, FrqLL3 As Decimal
        FrqNom1 = Vals1(1)
        FrqNom2 = Vals2(1)
        FrqNom3 = Vals3(1)
        ' Rows 0 to 3 use the GnLFrqShd, GnLFrqWrn, GnHFrqWrn and GnHFrqShd controls. Each row
        ' writes its _Val, _Val1 and _Val2 labels for nominal sets 0, 1 and 2.
        Select Case RowIx
            Case 0 'Sht Dwn LLim
                FrqLL1 = FrqNom1 + (FrqNom1 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", FrqLL1)
                FrqLL2 = FrqNom2 + (FrqNom2 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", FrqLL2)
                FrqLL3 = FrqNom3 + (FrqNom3 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", FrqLL3)
            Case 1 'Wrn LLim
                FrqLL1 = FrqNom1 + (FrqNom1 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", FrqLL1)
                FrqLL2 = FrqNom2 + (FrqNom2 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", FrqLL2)
                FrqLL3 = FrqNom3 + (FrqNom3 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", FrqLL3)
            Case 2 'Wrn HLim
                FrqLL1 = FrqNom1 + (FrqNom1 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", FrqLL1)
                FrqLL2 = FrqNom2 + (FrqNom2 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", FrqLL2)
                FrqLL3 = FrqNom3 + (FrqNom3 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", FrqLL3)
            Case 3 'Sht Dwn HLim
                FrqLL1 = FrqNom1 + (FrqNom1 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", FrqLL1)
                FrqLL2 = FrqNom2 + (FrqNom2 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", FrqLL2)
                FrqLL3 = FrqNom3 + (FrqNom3 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", FrqLL3)
            ' Runs rows 0 to 3 in sequence. FrqLL1 to FrqLL3 are overwritten by each block, so
            ' only the labels keep every row's result.
            Case 255
                FrqLL1 = FrqNom1 + (FrqNom1 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", FrqLL1)
                FrqLL2 = FrqNom2 + (FrqNom2 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", FrqLL2)
                FrqLL3 = FrqNom3 + (FrqNom3 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", FrqLL3)

                FrqLL1 = FrqNom1 + (FrqNom1 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", FrqLL1)
                FrqLL2 = FrqNom2 + (FrqNom2 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", FrqLL2)
                FrqLL3 = FrqNom3 + (FrqNom3 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", FrqLL3)

                FrqLL1 = FrqNom1 + (FrqNom1 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", FrqLL1)
                FrqLL2 = FrqNom2 + (FrqNom2 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", FrqLL2)
                FrqLL3 = FrqNom3 + (FrqNom3 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", FrqLL3)

                ' Last block for RowIx 255. A positive GnHFrqShd value such as 10 turns a nominal
                ' of 50 into 55.0.
                FrqLL1 = FrqNom1 + (FrqNom1 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", FrqLL1)
                FrqLL2 = FrqNom2 + (FrqNom2 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", FrqLL2)
                FrqLL3 = FrqNom3 + (FrqNom3 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", FrqLL3)
        End Select
        Exit Sub
    End Sub
#End Region

#End Region

End Class
End Namespace
