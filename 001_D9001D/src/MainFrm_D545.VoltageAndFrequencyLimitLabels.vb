' Turns nominal voltage and frequency values into the absolute limit values shown beside the
' generator and mains limit settings on the configuration form. All three methods read three
' nominal sets through NomValSet(0), NomValSet(1) and NomValSet(2) and then apply each percentage
' held in a NumericUpDown. Each set's results go to the label whose name has no suffix, a "1"
' suffix or a "2" suffix. RowIx chooses which limit row to recompute, and 255 recomputes every row
' of that method. The methods only read controls and shared values such as CoefPhNTPhPh and write
' label text, so they can be called in any order.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

#Region "SCADA"

    ''' <summary>
    ''' Refreshes the line-to-neutral (ValLN) and line-to-line (ValLL) labels of the generator
    ''' voltage rows: RowIx 0 is GnLVltShd, 1 is GnLVltWrn, 2 is GnHVltWrn, 3 is GnHVltShd, and 255
    ''' is all four; any other RowIx changes no label.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        ' The three nominal sets are fetched before the Select, so NomValSet is read even when
        ' RowIx matches no case; element 0 of each set is used as the nominal voltage.
        Dim NomLL1_DA = NomValSet(0)
        Dim NomLL2_DA = NomValSet(1)
        Dim NomLL3_DA = NomValSet(2)

        ' Each nominal voltage is multiplied by the value of NumUpDwn_Cnfg_GnVltTrns before any
        ' percentage is applied, so changing that control changes every voltage label once it is
        ' refreshed.
        Dim NomVoltLN1 As Decimal = NomLL1_DA(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomVoltLN2 As Decimal = NomLL2_DA(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomVoltLN3 As Decimal = NomLL3_DA(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        ' NomVoltLL and Tmp are reused scratch values: each block overwrites both before reading
        ' them, so no value carries over from one phase set to the next.
        Dim NomVoltLL As Decimal
        Dim Tmp As Decimal
        Select Case RowIx
            Case 0
                ' The limit is nominal plus a signed percentage of it, so negative percentages
                ' give values below nominal; e.g. nominal 230, factor 1, percent -10 gives 230 +
                ' 230 * -10 / 100 = 207.
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_GnLVltShd.Value / 100
                ' The line-to-line value is derived from the already offset line-to-neutral value,
                ' so both labels of a row always describe the same limit; with 207 LN the LL label
                ' shows 207 * CoefPhNTPhPh.
                NomVoltLL = Tmp * CoefPhNTPhPh
                ' "{0:0.0}" rounds to one decimal place and, with no format provider given, uses
                ' the current culture's decimal separator.
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                ' Same calculation for the second nominal set; its results go to the labels
                ' carrying the "1" suffix.
                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_GnLVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                ' Third nominal set, written to the labels with the "2" suffix.
                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_GnLVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

            ' Row 1 repeats the pattern with the GnLVltWrn percentage.
            Case 1
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

            ' Row 2 uses the GnHVltWrn percentage; the arithmetic is identical, only the sign or
            ' size of the entered percentage separates high limits from low ones.
            Case 2
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

            ' Row 3 uses the GnHVltShd percentage.
            Case 3
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_GnHVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_GnHVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_GnHVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

            ' 255 runs the bodies of cases 0 to 3 in sequence; the rows do not depend on one
            ' another, so their order here does not affect the results.
            Case 255
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_GnLVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_GnLVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_GnLVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                ' Second group of the full refresh, matching case 1.
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                ' Third group of the full refresh, matching case 2.
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                ' Last group of the full refresh, matching case 3.
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_GnHVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_GnHVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_GnHVltShd.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)
        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the generator frequency limit labels with the same RowIx scheme as the voltage
    ''' method: 0 GnLFrqShd, 1 GnLFrqWrn, 2 GnHFrqWrn, 3 GnHFrqShd, 255 all; other values change
    ''' nothing.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        Dim NomLL1_DA = NomValSet(0)
        Dim NomLL2_DA = NomValSet(1)
        Dim NomLL3_DA = NomValSet(2)

        ' Element 1 of each nominal set is the frequency; unlike voltage it is not multiplied by
        ' NumUpDwn_Cnfg_GnVltTrns and gets no line-to-line value, so each row fills one label per
        ' set.
        Dim NomFrq1 As Decimal = NomLL1_DA(1)
        Dim NomFrq2 As Decimal = NomLL2_DA(1)
        Dim NomFrq3 As Decimal = NomLL3_DA(1)

        Dim Tmp As Decimal
        ' RowIx is matched exactly; the numbering must stay aligned with the voltage method if
        ' callers share row indexes between them.
        Select Case RowIx
            Case 0
                ' Example: nominal 50 with a percentage of -5 gives 50 + 50 * -5 / 100 = 47.5,
                ' shown as "47.5".
                Tmp = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq3 + NomFrq3 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", Tmp)

            ' Row 1 applies the GnLFrqWrn percentage to each of the three sets.
            Case 1
                Tmp = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq3 + NomFrq3 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", Tmp)

            ' Row 2 applies the GnHFrqWrn percentage.
            Case 2
                Tmp = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq3 + NomFrq3 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", Tmp)

            ' Row 3 applies the GnHFrqShd percentage.
            Case 3
                Tmp = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq3 + NomFrq3 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", Tmp)

            ' 255 recomputes all four frequency rows in the same order as cases 0 to 3.
            Case 255
                Tmp = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq3 + NomFrq3 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq3 + NomFrq3 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq3 + NomFrq3 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq1 + NomFrq1 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq2 + NomFrq2 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", Tmp)

                Tmp = NomFrq3 + NomFrq3 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", Tmp)
        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the mains voltage labels: RowIx 0 is the MnLVltLim row, 1 the MnHVltLim row, 2 the
    ''' MnVltDrp row, and 255 all three; other values change nothing.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        Dim NomLL1_DA = NomValSet(0)
        Dim NomLL2_DA = NomValSet(1)
        Dim NomLL3_DA = NomValSet(2)

        ' Mains nominal voltages use the same nominal sets and the same NumUpDwn_Cnfg_GnVltTrns
        ' multiplier as the generator voltage method, so a change to that control needs both
        ' methods to be called before all labels agree.
        Dim NomVoltLN1 As Decimal = NomLL1_DA(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomVoltLN2 As Decimal = NomLL2_DA(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomVoltLN3 As Decimal = NomLL3_DA(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomVoltLL As Decimal
        Dim Tmp As Decimal
        Select Case RowIx
            Case 0
                ' Low mains limit, same signed-percentage formula as the generator rows.
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

            Case 1
                ' High mains limit, same formula with the MnHVltLim percentage.
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

            ' The MnVltDrp row is derived from the low-limit value, not from nominal, so changing
            ' NumUpDwn_Cnfg_MnLVltLim also changes these labels; refreshing only row 0 leaves them
            ' stale until row 2 or 255 is refreshed.
            Case 2
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                ' The drop percentage is subtracted from the low limit: nominal 230, MnLVltLim -10
                ' gives 207, and MnVltDrp 10 then gives 207 - 207 * 10 / 100 = 186.3
                ' line-to-neutral.
                Tmp = Tmp - Tmp * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                ' The line-to-line value is taken after the drop is applied, so it is 186.3 *
                ' CoefPhNTPhPh in the example, not the low limit's LL scaled again.
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                ' Second set: the low limit is rebuilt from its own nominal before the drop, since
                ' Tmp still holds the first set's result at this point.
                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Tmp = Tmp - Tmp * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                ' Third set, same two-step calculation, written to the "2" suffix labels.
                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Tmp = Tmp - Tmp * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

            ' 255 runs rows 0, 1 and 2 in order; the drop group recomputes the low limit itself
            ' instead of reusing earlier label values, so the order here does not matter.
            Case 255
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                ' High-limit group of the full refresh, matching case 1.
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_MnHVltLim.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                ' Drop group of the full refresh, matching case 2: low limit first, then the
                ' MnVltDrp reduction, for each of the three sets.
                Tmp = NomVoltLN1 + NomVoltLN1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Tmp = Tmp - Tmp * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN2 + NomVoltLN2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Tmp = Tmp - Tmp * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)

                Tmp = NomVoltLN3 + NomVoltLN3 * NumUpDwn_Cnfg_MnLVltLim.Value / 100
                Tmp = Tmp - Tmp * NumUpDwn_Cnfg_MnVltDrp.Value / 100
                NomVoltLL = Tmp * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", Tmp)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", NomVoltLL)
        End Select
    End Sub

#End Region

End Class
End Namespace
