' Turns nominal voltage and frequency values plus percentage offsets from the configuration
' spinners into absolute limit values, and writes them as one-decimal text into the labels beside
' those spinners. Each of the three methods reads entries 0, 1 and 2 of NomValSet and fills a
' separate label set for each entry (label names with no suffix, with 1, and with 2). The caller
' picks which limit row to refresh through RowIx, and 255 refreshes every row the method knows.
' Nothing is stored: every call rebuilds the text from the current spinner values, so the labels
' stay in step only if a method runs after each relevant change.
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

#Region "Sub-Routines"


    ''' <summary>
    ''' Fills the generator voltage-limit labels for the row given by RowIx: 0 low shutdown, 1 low
    ''' warning, 2 high warning, 3 high shutdown, 255 all four in that order. Any other RowIx
    ''' matches no Case and leaves every label unchanged. Each row writes a line-to-neutral value
    ''' and a line-to-line value for each of the three nominal sets.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        ' Element 0 of each NomValSet entry is used as the nominal voltage. An entry that is empty
        ' raises an index error here, before any label is touched.
        Dim NomPF() As Decimal = NomValSet(0)
        Dim NomVlA As Decimal = NomPF(0)
        Dim NomPF1() As Decimal = NomValSet(1)
        Dim NomVlB As Decimal = NomPF1(0)
        Dim NomPF2() As Decimal = NomValSet(2)
        Dim NomVlC As Decimal = NomPF2(0)

        ' Scales each nominal voltage by the NumUpDwn_Cnfg_GnVltTrns ratio, so every limit below
        ' is in scaled units; for example nominal 230 with a ratio of 2 gives a base of 460. A
        ' ratio of 0 makes every voltage label read 0.0.
        Dim NomValA As Decimal = NomVlA * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomValB As Decimal = NomVlB * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomValC As Decimal = NomVlC * NumUpDwn_Cnfg_GnVltTrns.Value

        Dim ValLN As Decimal
        Dim ValLL As Decimal
        ' The Select runs at most one branch. Case 255 repeats the bodies of cases 0 to 3, so a
        ' change to any single-row formula has to be made in both places.
        Select Case RowIx
            Case 0  'Low voltage shutdown limit
                ' Limit is base times (1 + percent/100), done in Decimal: a base of 230 with a
                ' spinner value of -10 gives 230 + (-23) = 207.0, and 10 would give 253.0.
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ' The line-to-line figure is the line-to-neutral limit scaled by CoefPhNTPhPh, and
                ' CDec brings the product back to Decimal for the formatted label.
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                ' The "0.0" pattern rounds to one decimal place, and String.Format uses the
                ' current culture's decimal separator.
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ' Same percentage applied to the second nominal set, whose results go to the
                ' labels with suffix 1.
                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ' Third nominal set, which feeds the labels with suffix 2.
                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", ValLL)
            Case 1  'Low voltage warning limit
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", ValLL)

            Case 2  'High voltage warning limit
                ' High rows use the same add-a-percentage formula as low rows. Only the sign of
                ' the spinner value decides whether the limit falls above or below the base.
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", ValLL)

            Case 3  'High voltage shutdown limit
                ' Shutdown row for the high side. It reads NumUpDwn_Cnfg_GnHVltShd but otherwise
                ' repeats the warning formula exactly.
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", ValLL)

            ' Full refresh, for example after the nominal values or the ratio change, because
            ' every limit depends on them.
            Case 255
                'Low voltage shutdown limit
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", ValLL)

                'Low voltage warning limit
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", ValLL)

                'High voltage warning limit
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", ValLL)

                'High voltage shutdown limit
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", ValLL)

        End Select
    End Sub
    ''' <summary>
    ''' Fills the generator frequency-limit labels. It uses the same RowIx scheme as the voltage
    ''' method (0 low shutdown, 1 low warning, 2 high warning, 3 high shutdown, 255 all), and
    ''' unmatched values do nothing. Each row has one label per nominal set, with no line-to-line
    ''' counterpart.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        ' Element 1 of each NomValSet entry is used as the nominal frequency, so every entry needs
        ' at least two elements or this line raises an index error.
        Dim NomPF() As Decimal = NomValSet(0)
        Dim NomFrqA As Decimal = NomPF(1)
        Dim NomPF1() As Decimal = NomValSet(1)
        Dim NomFrqB As Decimal = NomPF1(1)
        Dim NomPF2() As Decimal = NomValSet(2)
        Dim NomFrqC As Decimal = NomPF2(1)

        ' Frequency limits use no ratio scaling. They are the nominal value shifted by the spinner
        ' percentage.
        Dim Val As Decimal
        Select Case RowIx
            Case 0  'Low Frequency Shutdown Limit
                ' For example a nominal of 50 with a spinner value of -5 gives 50 + (-2.5) = 47.5,
                ' shown as "47.5".
                Val = NomFrqA + (NomFrqA * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqB + (NomFrqB * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqC + (NomFrqC * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", Val)
            Case 1  'Low Frequency Warning Limit
                Val = NomFrqA + (NomFrqA * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqB + (NomFrqB * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqC + (NomFrqC * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", Val)
            Case 2  'High Frequency Warning Limit
                ' A nominal of 50 with a spinner value of 4 gives 52.0. A positive percentage
                ' lifts the limit above nominal.
                Val = NomFrqA + (NomFrqA * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqB + (NomFrqB * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqC + (NomFrqC * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", Val)
            Case 3  'High Frequency Shutdown Limit
                Val = NomFrqA + (NomFrqA * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqB + (NomFrqB * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqC + (NomFrqC * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", Val)
            ' Recomputes all four frequency rows for all three sets, in the same order and with
            ' the same formulas as cases 0 to 3.
            Case 255
                Val = NomFrqA + (NomFrqA * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", Val)
                Val = NomFrqB + (NomFrqB * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", Val)
                Val = NomFrqC + (NomFrqC * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqA + (NomFrqA * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", Val)
                Val = NomFrqB + (NomFrqB * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", Val)
                Val = NomFrqC + (NomFrqC * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqA + (NomFrqA * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", Val)
                Val = NomFrqB + (NomFrqB * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", Val)
                Val = NomFrqC + (NomFrqC * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", Val)

                Val = NomFrqA + (NomFrqA * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", Val)
                Val = NomFrqB + (NomFrqB * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", Val)
                Val = NomFrqC + (NomFrqC * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", Val)
        End Select
    End Sub

    ''' <summary>
    ''' Fills the mains voltage-limit labels: RowIx 0 low limit, 1 high limit, 2 voltage-drop limit,
    ''' 255 all three. Other values do nothing. Each row writes line-to-neutral and line-to-line
    ''' text for all three nominal sets.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        Dim NomPF() As Decimal = NomValSet(0)
        Dim NomVlA As Decimal = NomPF(0)
        Dim NomPF1() As Decimal = NomValSet(1)
        Dim NomVlB As Decimal = NomPF1(0)
        Dim NomPF2() As Decimal = NomValSet(2)
        Dim NomVlC As Decimal = NomPF2(0)

        ' The mains base is scaled by the same NumUpDwn_Cnfg_GnVltTrns control as the generator
        ' limits, so changing that ratio shifts both groups of labels.
        Dim NomValA As Decimal = NomVlA * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomValB As Decimal = NomVlB * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NomValC As Decimal = NomVlC * NumUpDwn_Cnfg_GnVltTrns.Value

        Dim ValLN As Decimal
        Dim ValLL As Decimal
        Select Case RowIx
            Case 0  'Low Voltage Limit
                ' Same form as the generator rows: a base of 230 and a spinner value of -15 give
                ' 230 - 34.5 = 195.5.
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", ValLL)
            Case 1  'High Voltage Limit
                ' High mains limit. With a base of 230 and a spinner value of 10 it gives 253.0,
                ' and the line-to-line label scales that by CoefPhNTPhPh.
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", ValLL)

            ' The drop limit is stacked on the low limit. The code first computes the low-limit
            ' value, then takes the NumUpDwn_Cnfg_MnVltDrp percentage of that value off it.
            ' Because it reads NumUpDwn_Cnfg_MnLVltLim, refreshing it after a low-limit change
            ' takes RowIx 2 or 255, since case 0 does not touch these labels.
            Case 2  'Voltage drop Limit
                ' Worked trace: a base of 230 and a low spinner value of -10 give 207. A drop
                ' value of 10 then removes 20.7, leaving 186.3. The drop percentage is subtracted,
                ' so a positive value lowers the result.
                ValLN = (NomValA + ((NomValA * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) - ((NomValA + ((NomValA * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ' Same two-stage calculation for the second nominal set, written to the labels
                ' with suffix 1.
                ValLN = (NomValB + ((NomValB * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) - ((NomValB + ((NomValB * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ' Third set, labels with suffix 2. A drop value of 0 makes this equal to the
                ' low-limit label of the same set.
                ValLN = (NomValC + ((NomValC * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) - ((NomValC + ((NomValC * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", ValLL)
            ' Refreshes the low limit, the high limit and the drop limit in that order. The drop
            ' row recomputes the low-limit value itself, so it does not depend on the labels
            ' written just above.
            Case 255
                'Low Voltage Limit
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", ValLL)

                'High Voltage Limit
                ValLN = NomValA + (NomValA * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValB + (NomValB * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = NomValC + (NomValC * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", ValLL)

                'Voltage drop Limit
                ValLN = (NomValA + ((NomValA * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) - ((NomValA + ((NomValA * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ValLN = (NomValB + ((NomValB * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) - ((NomValB + ((NomValB * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", ValLL)

                ' Last label pair the method writes, for the third set.
                ValLN = (NomValC + ((NomValC * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) - ((NomValC + ((NomValC * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)) * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                ValLL = CDec(ValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", ValLN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", ValLL)

        End Select

    End Sub
#End Region


End Class
End Namespace
