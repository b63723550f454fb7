' Fills the read-only labels beside the genset and mains limit spinners with the absolute value
' each percentage setting gives. Each routine reads three nominal sets from NomValSet(0), (1) and
' (2), and writes one group of labels per set. A limit is found by adding the spinner's signed
' percentage to that set's nominal value. Voltage limits are first scaled by the
' NumUpDwn_Cnfg_GnVltTrns multiplier, and each is shown twice: line-to-neutral, and line-to-line
' after multiplying by CoefPhNTPhPh. RowIx picks one limit row to refresh, or 255 refreshes every
' row, so callers can update only the row whose spinner changed.
Option Strict Off
Option Explicit On
Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the line-to-neutral (ValLN) and line-to-line (ValLL) labels of one genset voltage
    ''' row, for each of the three nominal sets. Rows 0 to 3 are low shedding, low warning, high
    ''' warning and high shedding. Each row writes six labels, one LN/LL pair per set.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        ' Element 0 of each nominal array is taken as the voltage, and element 1 (see
        ' GensFrqLimLblSet) as the frequency. Set 0 feeds the unsuffixed labels, and sets 1 and 2
        ' feed the labels suffixed 1 and 2.
        Dim NomVolt As Decimal() = NomValSet(0) ' !!Must be english for proper system values
        Dim NomVoltPh1 As Decimal() = NomValSet(1)
        Dim NomVoltPh2 As Decimal() = NomValSet(2)
        ' The multiplier spinner scales every nominal voltage before any percentage is applied, so
        ' its value carries into all limit labels. With a multiplier of 1 the labels show the
        ' nominal-based values unchanged. This routine reads the spinner's value but is not
        ' triggered by a change to it, so that change needs a 255 call to refresh the labels.
        Dim NomMainVolt As Decimal = NomVolt(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomMainVoltPh1 As Decimal = NomVoltPh1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomMainVoltPh2 As Decimal = NomVoltPh2(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        ' LNTemp holds the set 0 line-to-neutral limit, LLTemp holds the set 1 and set 2
        ' line-to-neutral limits despite its name, and LLLbl holds whichever line-to-line value is
        ' about to be shown.
        Dim LLLbl As Decimal
        Dim LLTemp As Decimal
        Dim LNTemp As Decimal

        ' A RowIx outside 0 to 3 and 255 falls through with no Case Else, so no label changes.
        Select Case RowIx
            Case 0 ' Low Voltage Shedding
                ' Lbl_Cnfg_GnLVltShd_ValLN
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                ' The line-to-line figure is always derived from the line-to-neutral limit just
                ' computed, not from its own nominal, so both labels of a pair move together.
                LLLbl = LNTemp * CoefPhNTPhPh
                ' "{0:0.0}" rounds to one decimal place for display only; the stored setting is
                ' the spinner value, not this text. String.Format without a provider uses the
                ' current culture, so the decimal separator follows the machine's settings.
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Same formula for set 1. Only the nominal changes; the percentage comes from the
                ' same spinner, so the three sets share one relative limit but show different
                ' absolute values.
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Set 2 reuses LLTemp and LLLbl, overwriting the set 1 values already written to
                ' their labels.
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
            Case 1 ' Low Voltage Warning
                ' Lbl_Cnfg_GnLVltWrn_ValLN
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnLVltWrn1_ValLN
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnLVltWrn2_ValLN
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
            Case 2 ' High Voltage Warning
                ' Lbl_Cnfg_GnHVltWrn_ValLN
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnHVltWrn1_ValLN
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnHVltWrn2_ValLN
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
            Case 3 ' High Voltage Shedding
                ' Lbl_Cnfg_GnHVltShd_ValLN
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnHVltShd1_ValLN
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnHVltShd2_ValLN
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
            ' Repeats rows 0 to 3 in order with identical formulas, for a full refresh such as
            ' after nominal values or the multiplier change. Each block depends only on its own
            ' spinner, so the order does not matter. Any change to a single-row case must be
            ' mirrored here, or a full refresh will show different values.
            Case 255 ' All
                ' Low Voltage Shedding
                ' Lbl_Cnfg_GnLVltShd_ValLN
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Low Voltage Warning
                ' Lbl_Cnfg_GnLVltWrn_ValLN
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnLVltWrn1_ValLN
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnLVltWrn2_ValLN
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' High Voltage Warning
                ' Lbl_Cnfg_GnHVltWrn_ValLN
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnHVltWrn1_ValLN
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnHVltWrn2_ValLN
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' High Voltage Shedding
                ' Lbl_Cnfg_GnHVltShd_ValLN
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnHVltShd1_ValLN
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Lbl_Cnfg_GnHVltShd2_ValLN
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
        End Select

    End Sub

    ''' <summary>
    ''' Writes the genset frequency limit labels for one row, or for all rows with 255, using the
    ''' same row numbering as GensVoltLimLblSet. Frequency gets a single label per nominal set, with
    ''' no line-to-line variant and no multiplier.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        Dim NomFrq As Decimal() = NomValSet(0) ' Must be english for proper system values
        Dim NomFrqPh1 As Decimal() = NomValSet(1)
        Dim NomFrqPh2 As Decimal() = NomValSet(2)
        ' Element 1 of each nominal array is used as the nominal frequency, and it is not
        ' multiplied by the voltage multiplier spinner.
        Dim NomMainFrq As Decimal = NomFrq(1)
        Dim NomMainFrqPh1 As Decimal = NomFrqPh1(1)
        Dim NomMainFrqPh2 As Decimal = NomFrqPh2(1)
        ' Only LNTemp and LLTemp are needed; as in the voltage routine, LLTemp holds the set 1 and
        ' set 2 values, not any line-to-line figure.
        Dim LLTemp As Decimal
        Dim LNTemp As Decimal

        ' Any RowIx other than 0 to 3 or 255 leaves every frequency label unchanged.
        Select Case RowIx
            Case 0 ' Low Frequency Shedding
                ' Lbl_Cnfg_GnLFrqShd_Val
                LNTemp = NomMainFrq + ((NomMainFrq * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", LNTemp)
                LLTemp = NomMainFrqPh1 + ((NomMainFrqPh1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", LLTemp)
                LLTemp = NomMainFrqPh2 + ((NomMainFrqPh2 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", LLTemp)
            Case 1 ' Low Frequency Warning
                ' Lbl_Cnfg_GnLFrqWrn_Val
                LNTemp = NomMainFrq + ((NomMainFrq * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", LNTemp)
                LLTemp = NomMainFrqPh1 + ((NomMainFrqPh1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", LLTemp)
                LLTemp = NomMainFrqPh2 + ((NomMainFrqPh2 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", LLTemp)
            Case 2 ' High Frequency Warning
                ' Lbl_Cnfg_GnHFrqWrn_Val
                LNTemp = NomMainFrq + ((NomMainFrq * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", LNTemp)
                LLTemp = NomMainFrqPh1 + ((NomMainFrqPh1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", LLTemp)
                LLTemp = NomMainFrqPh2 + ((NomMainFrqPh2 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", LLTemp)
            Case 3 ' High Frequency Shedding
                ' Lbl_Cnfg_GnHFrqShd_Val
                LNTemp = NomMainFrq + ((NomMainFrq * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", LNTemp)
                LLTemp = NomMainFrqPh1 + ((NomMainFrqPh1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", LLTemp)
                LLTemp = NomMainFrqPh2 + ((NomMainFrqPh2 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", LLTemp)
            ' Recomputes all four frequency rows from their own spinners, in the same order as the
            ' single-row cases. These blocks must stay in step with those cases.
            Case 255 ' All
                ' Low Frequency Shedding
                LNTemp = NomMainFrq + ((NomMainFrq * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", LNTemp)
                LLTemp = NomMainFrqPh1 + ((NomMainFrqPh1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", LLTemp)
                LLTemp = NomMainFrqPh2 + ((NomMainFrqPh2 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", LLTemp)
                ' Low Frequency Warning
                LNTemp = NomMainFrq + ((NomMainFrq * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", LNTemp)
                LLTemp = NomMainFrqPh1 + ((NomMainFrqPh1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", LLTemp)
                LLTemp = NomMainFrqPh2 + ((NomMainFrqPh2 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", LLTemp)
                ' High Frequency Warning
                LNTemp = NomMainFrq + ((NomMainFrq * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", LNTemp)
                LLTemp = NomMainFrqPh1 + ((NomMainFrqPh1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", LLTemp)
                LLTemp = NomMainFrqPh2 + ((NomMainFrqPh2 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", LLTemp)
                ' High Frequency Shedding
                LNTemp = NomMainFrq + ((NomMainFrq * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", LNTemp)
                LLTemp = NomMainFrqPh1 + ((NomMainFrqPh1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", LLTemp)
                LLTemp = NomMainFrqPh2 + ((NomMainFrqPh2 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", LLTemp)
        End Select

    End Sub

    ''' <summary>
    ''' Writes the mains voltage limit labels. Rows are 0 low limit, 1 high limit and 2 voltage
    ''' drop, each as LN/LL pairs for the three nominal sets, and 255 writes all three rows.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        Dim NomVolt As Decimal() = NomValSet(0) ' Must be english for proper system
        Dim NomVoltPh1 As Decimal() = NomValSet(1)
        Dim NomVoltPh2 As Decimal() = NomValSet(2)
        ' Mains nominals are scaled by the same NumUpDwn_Cnfg_GnVltTrns spinner as the genset
        ' labels, so a change to that spinner leaves both label groups stale until both routines
        ' are rerun.
        Dim NomMainVolt As Decimal = NomVolt(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomMainVoltPh1 As Decimal = NomVoltPh1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomMainVoltPh2 As Decimal = NomVoltPh2(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim LLLbl As Decimal
        Dim LLTemp As Decimal
        Dim LNTemp As Decimal

        ' There is no row 3 here; 3 and any other value except 255 do nothing.
        Select Case RowIx
            Case 0 ' Low Voltage Limit
                ' Low limit uses the genset formula with the mains low-limit spinner. Example: 230
                ' and -10 gives 207.0.
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
            Case 1 ' High Voltage Limit
                ' The high limit is independent of the low limit; for example, 230 and +10 gives
                ' 253.0.
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
            ' The drop row is measured from the mains low limit, not from nominal. Because it
            ' reads NumUpDwn_Cnfg_MnLVltLim, a change to the low-limit spinner also changes these
            ' labels, so refreshing row 0 alone leaves them stale until row 2 or 255 is run.
            Case 2 'Voltage Drop
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ' The drop percentage is taken off the already-reduced value, so the two
                ' percentages compound rather than add. Example: nominal 230, low limit -10 gives
                ' 207, then a drop of 4 gives 207 - 8.28 = 198.72, shown as "198.7". Subtracting
                ' 14% of 230 instead would give 197.8.
                LNTemp = LNTemp - ((LNTemp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Set 1 repeats the two-step derivation on its own nominal, still with the set 0
                ' spinners, so every set shares the same compounded percentage.
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LLTemp = LLTemp - ((LLTemp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LLTemp = LLTemp - ((LLTemp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
            ' Full refresh of all three mains rows. The drop block recomputes the low limit itself
            ' instead of reusing the row above, so its result does not depend on block order. It
            ' must still match case 2 exactly.
            Case 255 ' All 
                ' Low Voltage Limit
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' High Voltage Limit
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
                ' Voltage Drop
                LNTemp = NomMainVolt + ((NomMainVolt * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LNTemp = LNTemp - ((LNTemp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LLLbl = LNTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", LNTemp)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", LLLbl)

                LLTemp = NomMainVoltPh1 + ((NomMainVoltPh1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LLTemp = LLTemp - ((LLTemp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", LLLbl)

                LLTemp = NomMainVoltPh2 + ((NomMainVoltPh2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LLTemp = LLTemp - ((LLTemp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LLLbl = LLTemp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", LLTemp)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", LLLbl)
        End Select
    End Sub

End Class
End Namespace
