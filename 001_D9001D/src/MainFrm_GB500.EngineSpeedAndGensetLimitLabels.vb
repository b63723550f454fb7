' Turns nominal generator settings and percentage offsets, all read from the form's spinner
' controls, into absolute limit values shown in labels. NomValSet gathers voltage, frequency and
' rpm for one of three nominal sets. The rpm, voltage and frequency limit routines each call it
' for all three sets, apply one formula per limit row, and write one label per set.
' RfrshDisplydVal needs no nominal set; it copies raw voltage settings into labels and shows them
' multiplied by the voltage ratio. Nothing is cached, so the labels only change when these
' routines run again.
Imports System.Threading.Thread
Imports System.IO.Ports
Imports System.Math
Imports AxWMPLib
Imports WMPLib
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form


#Region "Encapsulated Routines"

    ''' <summary>
    ''' Shows each rpm limit as an absolute speed for all three nominal sets. It reads the nominal
    ''' rpm from each set and offsets it by the percentage set in the spinner for the chosen limit
    ''' row.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)

        Dim NomVls1() As Decimal
        Dim NomVls2() As Decimal
        Dim NomVls3() As Decimal

        ' The three sets are rebuilt from the controls on every call, so a row always reflects the
        ' current nominal values, even when only one row is redrawn.
        NomVls1 = NomValSet(0)
        NomVls2 = NomValSet(1)
        NomVls3 = NomValSet(2)

        ' Element 2 of each array from NomValSet is the rpm spinner value, so these rpm limits
        ' never depend on the nominal voltage or frequency.
        Dim NomFrq1 As Decimal = NomVls1(2)
        Dim NomFrq2 As Decimal = NomVls2(2)
        Dim NomFrq3 As Decimal = NomVls3(2)

        Dim temp As Decimal

        ' RowIx 0 to 3 redraws one row of three labels and 255 redraws all twelve. Any other value
        ' leaves every label as it was, because there is no Case Else.
        Select Case RowIx

            Case 0          'Shut Down low limit

                ' The limit is nominal × (1 + percent / 100), so a value below nominal needs a
                ' negative percentage. For example, nominal 1500 with -7 gives 1500 + (1500 × -7 /
                ' 100) = 1395, and +4 gives 1560.
                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                ' The "0" format shows the limit as whole rpm with no decimals, while temp keeps
                ' the full Decimal result.
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", temp)

            Case 1          'Warn low limit

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", temp)

            Case 2          'Warn high limit

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", temp)

            Case 3          'Shut Down high limit

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", temp)

            ' Repeats the four single-row blocks in order 0 to 3, so a change to a single-row
            ' formula or label must be copied here as well.
            Case 255        'All

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", temp)

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", temp)

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", temp)

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", temp)

        End Select


    End Sub

    ''' <summary>
    ''' Shows the generator voltage settings twice. The PrmVal labels and the ratio label show the
    ''' spinner values as entered, while the Dsp labels show the same values multiplied by the
    ''' GnVltTrns ratio.
    ''' </summary>
    Private Sub RfrshDisplydVal()

        ' A single Decimal is reused for each label and overwritten before every use, so the
        ' initial 0 is never displayed.
        Dim temp As Decimal = 0

        ' The ratio itself is shown with one decimal, like the two nominal voltages, while
        ' hysteresis and the CrnkCt value are rounded to whole numbers.
        temp = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", temp)

        temp = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", temp)

        temp = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", temp)

        temp = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", temp)

        temp = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", temp)

        ' Example: nominal voltage 100 with ratio 4 shows "400.0". With ratio 1 the Dsp label
        ' equals the PrmVal label.
        temp = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", temp)

        temp = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", temp)

        temp = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        ' Hysteresis and the CrnkCt value are scaled by the same ratio as the nominal voltages and
        ' shown without decimals. For example, hysteresis 5 with ratio 4 shows "20".
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", temp)

        temp = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", temp)

    End Sub

    ''' <summary>
    ''' Packs one nominal set into a new three-element array: index 0 is voltage, 1 is frequency and
    ''' 2 is rpm. Slct 0, 1 and 2 pick the spinners ending in 1, 2 and 3.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()

        ' The upper bound 3 - 1 gives indexes 0 to 2, one per quantity. A new array is made on
        ' each call, so callers can hold several sets at once without them sharing storage.
        Dim temp(3 - 1) As Decimal

        ' A Slct outside 0 to 2 matches no case and returns three zeros, the Decimal default,
        ' which would make every derived limit zero.
        Select Case Slct

            Case 0
                temp(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                temp(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                temp(2) = NumUpDwn_Cnfg_Rpm1.Value

            Case 1
                temp(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                temp(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                temp(2) = NumUpDwn_Cnfg_Rpm2.Value

            Case 2
                temp(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                temp(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                temp(2) = NumUpDwn_Cnfg_Rpm3.Value

        End Select

        ' The array holds copies of the spinner values at call time. Later spinner changes do not
        ' alter an array that was already returned.
        Return temp

    End Function

    ''' <summary>
    ''' Shows each voltage limit for the three nominal sets in two forms: the scaled limit in the LN
    ''' label and that limit multiplied by CoefPhNTPhPh in the LL label. RowIx works as in the rpm
    ''' routine: 0 to 3 redraws one row, 255 redraws all, and any other value changes nothing.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)

        Dim NomVls1() As Decimal
        Dim NomVls2() As Decimal
        Dim NomVls3() As Decimal

        NomVls1 = NomValSet(0)
        NomVls2 = NomValSet(1)
        NomVls3 = NomValSet(2)

        ' Nominal voltage is scaled by the GnVltTrns ratio before any percentage is applied, so
        ' these limits match the Dsp values in RfrshDisplydVal rather than the raw spinner values.
        ' For example, 100 × 4 gives 400.
        Dim NomVlt1 As Decimal = NomVls1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomVlt2 As Decimal = NomVls2(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomVlt3 As Decimal = NomVls3(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        Dim temp As Decimal
        Dim temp1 As Decimal

        Select Case RowIx

            Case 0          'Shut Down low limit

                ' Example: scaled nominal 400 with -10 gives 400 + (400 × -10 / 100) = 360.0 in
                ' the LN label. A positive percentage raises the limit above nominal.
                temp = NomVlt1 + (NomVlt1 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ' Converting temp to Double makes this multiplication Double arithmetic, and the
                ' product is then stored back into the Decimal temp1. Both labels show one
                ' decimal.
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt2 + (NomVlt2 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt3 + (NomVlt3 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", temp1)

            Case 1          'Warn low limit

                temp = NomVlt1 + (NomVlt1 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt2 + (NomVlt2 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt3 + (NomVlt3 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", temp1)

            Case 2          'Warn high limit

                temp = NomVlt1 + (NomVlt1 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt2 + (NomVlt2 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt3 + (NomVlt3 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", temp1)

            Case 3          'Shut Down high limit

                temp = NomVlt1 + (NomVlt1 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt2 + (NomVlt2 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt3 + (NomVlt3 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", temp1)

            ' Runs the four rows in order 0 to 3 with the same formulas, so any change to a
            ' single-row case must be repeated here.
            Case 255        'All

                temp = NomVlt1 + (NomVlt1 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt2 + (NomVlt2 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt3 + (NomVlt3 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", temp1)

                temp = NomVlt1 + (NomVlt1 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt2 + (NomVlt2 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt3 + (NomVlt3 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", temp1)

                temp = NomVlt1 + (NomVlt1 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt2 + (NomVlt2 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt3 + (NomVlt3 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", temp1)

                temp = NomVlt1 + (NomVlt1 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt2 + (NomVlt2 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", temp1)
                temp = NomVlt3 + (NomVlt3 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                temp1 = CType(temp, Double) * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", temp)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", temp1)


        End Select


    End Sub

    ''' <summary>
    ''' Shows each frequency limit for the three nominal sets, using the same percentage formula and
    ''' the same RowIx rules as the rpm routine, with one decimal place.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)

        Dim NomVls1() As Decimal
        Dim NomVls2() As Decimal
        Dim NomVls3() As Decimal

        NomVls1 = NomValSet(0)
        NomVls2 = NomValSet(1)
        NomVls3 = NomValSet(2)

        ' Element 1 of each array from NomValSet is the frequency spinner. The voltage ratio is
        ' not applied here, unlike in the voltage limits.
        Dim NomFrq1 As Decimal = NomVls1(1)
        Dim NomFrq2 As Decimal = NomVls2(1)
        Dim NomFrq3 As Decimal = NomVls3(1)

        Dim temp As Decimal

        Select Case RowIx

            Case 0          'Shut Down low limit

                ' Example: nominal 50 with -5 gives 50 + (50 × -5 / 100) = 47.5, shown as "47.5".
                ' With +2 the label shows "51.0".
                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", temp)

            Case 1          'Warn low limit

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", temp)

            Case 2          'Warn high limit

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", temp)

            Case 3          'Shut Down high limit

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", temp)

            ' Redraws all four rows for each set in order 0 to 3. The labels and spinners here
            ' must stay in step with the single-row cases above.
            Case 255        'All

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", temp)

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", temp)

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", temp)

                temp = NomFrq1 + (NomFrq1 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq2 + (NomFrq2 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", temp)
                temp = NomFrq3 + (NomFrq3 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", temp)


        End Select


    End Sub

#End Region


End Class
End Namespace
