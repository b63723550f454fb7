' Works out absolute limit values for three generators on a configuration form and writes them
' into labels. Each limit is a nominal value plus a percentage offset, both read from numeric
' up-down controls. NomValSet packs one generator's nominal voltage, frequency and rpm into a
' three-element array. The rpm, voltage and frequency label setters each call it once per
' generator, then update one row of four limits, or all four rows when passed 255. RfrshDisplydVal
' echoes raw user values and multiplies them by the GnVltTrns control; the voltage setter also
' reads the CoefPhNTPhPh field, which must already hold its value.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.File
Imports System.Resources

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

#Region "Low-Level procedures"

    ''' <summary>
    ''' RowIx picks which offset control feeds the labels: 0 uses ShtDwnLLim, 1 WrnLLim, 2 WrnHLim,
    ''' 3 ShtDwnHLim, and 255 refreshes all four. Any other value matches no Case, so no label
    ''' changes and nothing signals the miss. Each label gets nominal rpm × (1 + offset/100); the
    ''' offset control's sign decides whether the limit lands below or above nominal.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)

        ' NomValSet reads the controls again on every call, so the labels always reflect the
        ' nominal controls as they stand when this runs. Only element 2 (the rpm slot) is used
        ' below.
        Dim NomValGn1() As Decimal = NomValSet(0)       'Set Gen1 Nominal values
        Dim NomValGn2() As Decimal = NomValSet(1)       'Set Gen2 Nominal values
        Dim NomValGn3() As Decimal = NomValSet(2)       'Set Gen3 Nominal values

        Dim GnNomRpm1 As Decimal = NomValGn1(2)         'Get Nominal Rpm
        Dim GnNomRpm2 As Decimal = NomValGn2(2)         'Get Nominal Rpm
        Dim GnNomRpm3 As Decimal = NomValGn3(2)         'Get Nominal Rpm

        ' One accumulator is reused for every result, so each label must be assigned straight
        ' after its value is computed, before the next overwrite.
        Dim AccDecVal As Decimal

        ' Labels without a suffix belong to generator 1, those ending in 1 to generator 2 and
        ' those ending in 2 to generator 3, matching the GnNomRpm1/2/3 pairing in every branch.
        Select Case RowIx
            Case 0
                'Row0
                AccDecVal = GnNomRpm1 + (GnNomRpm1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                ' The "0" custom format rounds to a whole rpm, e.g. nominal 1520 with an offset of
                ' -2.3 gives 1520 - 34.96 = 1485.04, shown as "1485".
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm2 + (GnNomRpm2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm3 + (GnNomRpm3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", AccDecVal)

            ' Same formula as row 0, but driven by the WrnLLim offset control.
            Case 1
                'Row1
                AccDecVal = GnNomRpm1 + (GnNomRpm1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm2 + (GnNomRpm2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm3 + (GnNomRpm3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", AccDecVal)

            ' Same formula, driven by the WrnHLim offset control; a positive offset such as 5 on
            ' 1500 rpm gives 1575.
            Case 2
                'Row2
                AccDecVal = GnNomRpm1 + (GnNomRpm1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm2 + (GnNomRpm2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm3 + (GnNomRpm3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", AccDecVal)

            ' Same formula, driven by the ShtDwnHLim offset control.
            Case 3
                'Row3
                AccDecVal = GnNomRpm1 + (GnNomRpm1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm2 + (GnNomRpm2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm3 + (GnNomRpm3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", AccDecVal)

            ' Repeats rows 0 to 3 in order with the same expressions, so any change to a single
            ' row's formula or label must be copied here too, or a full refresh will show
            ' different numbers from a single-row update.
            Case 255
                'All Rows Updtd
                AccDecVal = GnNomRpm1 + (GnNomRpm1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm2 + (GnNomRpm2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm3 + (GnNomRpm3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", AccDecVal)

                AccDecVal = GnNomRpm1 + (GnNomRpm1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm2 + (GnNomRpm2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm3 + (GnNomRpm3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", AccDecVal)

                AccDecVal = GnNomRpm1 + (GnNomRpm1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm2 + (GnNomRpm2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm3 + (GnNomRpm3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", AccDecVal)

                AccDecVal = GnNomRpm1 + (GnNomRpm1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm2 + (GnNomRpm2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", AccDecVal)
                AccDecVal = GnNomRpm3 + (GnNomRpm3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", AccDecVal)

        End Select

    End Sub

    ''' <summary>
    ''' Shows the current user entries as text and, beside them, the same entries multiplied by the
    ''' GnVltTrns control. It reads the controls directly instead of going through NomValSet, and
    ''' only the nominal voltage controls for generators 1 and 2 appear; generator 3's voltage is
    ''' not shown here.
    ''' </summary>
    Private Sub RfrshDisplydVal()

        ' Nothing on a Decimal is zero, and the value is overwritten before its first use anyway.
        Dim AccDecVal As Decimal = Nothing

        'Load Display with curent User Values
        AccDecVal = CDec(NumUpDwn_Cnfg_GnVltTrns.Value)
        ' NumericUpDown.Value is already Decimal, so CDec changes no value here; the one-decimal
        ' format keeps, for example, 1.25 as "1.3" on screen while the control still holds 1.25.
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", AccDecVal)
        AccDecVal = CDec(NumUpDwn_Cnfg_GnNomVlt1.Value)
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", AccDecVal)
        AccDecVal = CDec(NumUpDwn_Cnfg_GnNomVlt2.Value)
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", AccDecVal)
        AccDecVal = CDec(NumUpDwn_Cnfg_GnVltHys.Value) '(Read as %)
        ' Hysteresis is shown with no decimals, so fractional percentages are rounded for display
        ' only.
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", AccDecVal)
        AccDecVal = CDec(NumUpDwn_Cnfg_Vlt_CrnkCt.Value) '(Read as Clnt)
        ' The crank value is likewise shown as a whole number.
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", AccDecVal)

        'Load Display with Calculated User Values
        'Gen
        AccDecVal = CDec(NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value)
        ' Scaled nominal voltage: for example, a nominal of 115 with a GnVltTrns value of 2 shows
        ' "230.0".
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", AccDecVal)
        AccDecVal = CDec(NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value)
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", AccDecVal)

        'Gen Voltage Histeresis Calculated Values
        AccDecVal = CDec(NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value) '(Read as %)
        ' The hysteresis entry is scaled by the same GnVltTrns value and rounded, so 5 × 2 shows
        ' "10" and 3 × 1.5 (4.5) shows a rounded whole number.
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", AccDecVal)

        'Crank Vlt Calculated Values
        AccDecVal = CDec(NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value) '(Read as Clnt)
        ' The crank value is scaled the same way and shown without decimals.
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", AccDecVal)

    End Sub

    ''' <summary>
    ''' Slct 0, 1 and 2 select generators 1, 2 and 3. The returned array always has three slots:
    ''' voltage at 0, frequency at 1, rpm at 2. A Slct outside 0 to 2 hits no Case and returns three
    ''' zeros, so every limit derived from it also shows as zero.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()

        ' Dim with upper bound 2 gives indexes 0 to 2. A fresh array is built on every call, so
        ' callers never share or alter each other's nominal sets.
        Dim ReVal(2) As Decimal                         'Set Gen Nominal values

        Select Case Slct

            Case 0
                ReVal(0) = CDec(NumUpDwn_Cnfg_GnNomVlt1.Value)
                ReVal(1) = CDec(NumUpDwn_Cnfg_GnNomFrq1.Value)
                ReVal(2) = CDec(NumUpDwn_Cnfg_Rpm1.Value)

            Case 1
                ReVal(0) = CDec(NumUpDwn_Cnfg_GnNomVlt2.Value)
                ReVal(1) = CDec(NumUpDwn_Cnfg_GnNomFrq2.Value)
                ReVal(2) = CDec(NumUpDwn_Cnfg_Rpm2.Value)

            Case 2
                ReVal(0) = CDec(NumUpDwn_Cnfg_GnNomVlt3.Value)
                ReVal(1) = CDec(NumUpDwn_Cnfg_GnNomFrq3.Value)
                ReVal(2) = CDec(NumUpDwn_Cnfg_Rpm3.Value)

        End Select

        ' The values are captured when the function runs and do not track later control changes;
        ' callers must call it again to pick up new entries.
        Return ReVal

    End Function

    ''' <summary>
    ''' RowIx works as in EngRpmLimLblSet: 0 uses GnLVltShd, 1 GnLVltWrn, 2 GnHVltWrn, 3 GnHVltShd,
    ''' 255 updates all four, and other values do nothing. Each row fills two labels per generator:
    ''' the offset value and that value times CoefPhNTPhPh.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)

        Dim NomValGn1() As Decimal = NomValSet(0)       'Set Gen1 Nominal values
        Dim NomValGn2() As Decimal = NomValSet(1)       'Set Gen2 Nominal values
        Dim NomValGn3() As Decimal = NomValSet(2)       'Set Gen3 Nominal values

        ' Element 0 of each nominal array is the voltage slot.
        Dim GnNomVlt1 As Decimal = NomValGn1(0)         'Get Nominal Vlt
        Dim GnNomVlt2 As Decimal = NomValGn2(0)         'Get Nominal Vlt
        Dim GnNomVlt3 As Decimal = NomValGn3(0)         'Get Nominal Vlt

        'Apply Uuser Values (Ajdustment in %)
        Dim GnNomVlt1b As Decimal = GnNomVlt1 * NumUpDwn_Cnfg_GnVltTrns.Value 'Set Nominal as reference
        ' Nominal voltage is scaled by GnVltTrns before the percentage is applied, so limits match
        ' the scaled figures shown by RfrshDisplydVal. Example: nominal 230, GnVltTrns 1 and an
        ' offset of -10 give 230 - 23 = 207.0.
        Dim GnNomVlt2b As Decimal = GnNomVlt2 * NumUpDwn_Cnfg_GnVltTrns.Value 'Set Nominal as reference
        Dim GnNomVlt3b As Decimal = GnNomVlt3 * NumUpDwn_Cnfg_GnVltTrns.Value 'Set Nominal as reference

        ' LL_ValCalc holds the second label's value for the current generator and, like AccDecVal,
        ' is overwritten for each generator in turn.
        Dim AccDecVal, LL_ValCalc As Decimal

        Select Case RowIx
            Case 0
                'Row0
                AccDecVal = GnNomVlt1b + (GnNomVlt1b * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ' The second label is the first value times CoefPhNTPhPh, read at call time; with
                ' the 207.0 example, a coefficient c gives 207 × c, shown to one decimal.
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt2b + (GnNomVlt2b * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt3b + (GnNomVlt3b * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)

            ' Row 1 uses the same two-label computation with the GnLVltWrn offset.
            Case 1
                'Row1
                AccDecVal = GnNomVlt1b + (GnNomVlt1b * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt2b + (GnNomVlt2b * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt3b + (GnNomVlt3b * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
            ' Row 2 uses the GnHVltWrn offset; a positive offset such as 10 on a scaled nominal of
            ' 230 gives 253.0.
            Case 2
                'Row2
                AccDecVal = GnNomVlt1b + (GnNomVlt1b * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt2b + (GnNomVlt2b * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt3b + (GnNomVlt3b * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
            ' Row 3 uses the GnHVltShd offset.
            Case 3
                'Row3
                AccDecVal = GnNomVlt1b + (GnNomVlt1b * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt2b + (GnNomVlt2b * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt3b + (GnNomVlt3b * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)

            ' Full refresh: the four row blocks repeat the single-row branches in the same order.
            ' Edit both places together, or the two refresh paths will disagree.
            Case 255
                'All Rows Updtd
                'Row0
                AccDecVal = GnNomVlt1b + (GnNomVlt1b * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt2b + (GnNomVlt2b * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt3b + (GnNomVlt3b * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)

                'Row1
                AccDecVal = GnNomVlt1b + (GnNomVlt1b * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt2b + (GnNomVlt2b * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt3b + (GnNomVlt3b * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)

                'Row2
                AccDecVal = GnNomVlt1b + (GnNomVlt1b * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt2b + (GnNomVlt2b * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt3b + (GnNomVlt3b * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)

                'Row3
                AccDecVal = GnNomVlt1b + (GnNomVlt1b * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt2b + (GnNomVlt2b * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)
                AccDecVal = GnNomVlt3b + (GnNomVlt3b * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LL_ValCalc = CDec(AccDecVal) * CoefPhNTPhPh 'Calcululate LL from LN, Coef is set in Nominals Refresh Procedure
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", AccDecVal)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", LL_ValCalc)

        End Select

    End Sub

    ''' <summary>
    ''' Frequency limits follow the same row scheme: 0 uses GnLFrqShd, 1 GnLFrqWrn, 2 GnHFrqWrn, 3
    ''' GnHFrqShd, and 255 updates all rows. Unlike voltage, there is no GnVltTrns scaling and no
    ''' second coefficient label.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)

        Dim NomValGn1() As Decimal = NomValSet(0)       'Set Gen1 Nominal values
        Dim NomValGn2() As Decimal = NomValSet(1)       'Set Gen2 Nominal values
        Dim NomValGn3() As Decimal = NomValSet(2)       'Set Gen3 Nominal values

        ' Element 1 of each nominal array is the frequency slot.
        Dim GnNomFrq1 As Decimal = NomValGn1(1)         'Get Nominal Frq
        Dim GnNomFrq2 As Decimal = NomValGn2(1)         'Get Nominal Frq
        Dim GnNomFrq3 As Decimal = NomValGn3(1)         'Get Nominal Frq

        ' A single accumulator again, written to one label per generator in sequence.
        Dim AccDecVal As Decimal

        Select Case RowIx
            Case 0
                'Row0
                AccDecVal = GnNomFrq1 + (GnNomFrq1 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                ' Formatted to one decimal, e.g. nominal 50 with an offset of -5 gives 50 - 2.5 =
                ' 47.5.
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq2 + (GnNomFrq2 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq3 + (GnNomFrq3 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", AccDecVal)

            Case 1
                'Row1
                AccDecVal = GnNomFrq1 + (GnNomFrq1 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq2 + (GnNomFrq2 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq3 + (GnNomFrq3 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", AccDecVal)

            ' A positive offset such as 4 on 60 gives 62.4 for the high warning row.
            Case 2
                'Row2
                AccDecVal = GnNomFrq1 + (GnNomFrq1 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq2 + (GnNomFrq2 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq3 + (GnNomFrq3 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", AccDecVal)

            Case 3
                'Row3
                AccDecVal = GnNomFrq1 + (GnNomFrq1 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq2 + (GnNomFrq2 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq3 + (GnNomFrq3 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", AccDecVal)

            ' Full refresh of all four frequency rows; keep it in step with the single-row
            ' branches above.
            Case 255
                'All Rows Updtd
                'Row0
                AccDecVal = GnNomFrq1 + (GnNomFrq1 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq2 + (GnNomFrq2 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq3 + (GnNomFrq3 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", AccDecVal)

                'Row1
                AccDecVal = GnNomFrq1 + (GnNomFrq1 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq2 + (GnNomFrq2 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq3 + (GnNomFrq3 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", AccDecVal)

                'Row2
                AccDecVal = GnNomFrq1 + (GnNomFrq1 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq2 + (GnNomFrq2 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq3 + (GnNomFrq3 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", AccDecVal)

                'Row3
                AccDecVal = GnNomFrq1 + (GnNomFrq1 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq2 + (GnNomFrq2 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", AccDecVal)
                AccDecVal = GnNomFrq3 + (GnNomFrq3 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", AccDecVal)

        End Select

    End Sub

#End Region

End Class
End Namespace
