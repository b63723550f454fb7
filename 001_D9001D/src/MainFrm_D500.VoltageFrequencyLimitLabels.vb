' Turns nominal values and percentage spinners on the configuration form into one-decimal limit
' readouts, one routine each for generator voltage, generator frequency and mains voltage. Each
' routine reads three nominal sets from NomValSet(0), NomValSet(1) and NomValSet(2), works out a
' limit for each, and writes them to three parallel label groups: no suffix, suffix 1 and suffix
' 2. Voltage readouts show a line-to-neutral value and a line-to-line value, the second derived
' with CoefPhNTPhPh. RowIx 0 to 3 refreshes a single limit row, while 255 refreshes every row the
' routine handles. Nothing is returned and nothing is stored apart from label text, so the labels
' stay current only while callers rerun these routines after a spinner or nominal set changes.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the generator voltage limit labels for one row, or for all four rows when RowIx is
    ''' 255. Each limit is the nominal voltage scaled by NumUpDwn_Cnfg_GnVltTrns, then offset by
    ''' that row's spinner taken as a percentage. The result is written once as line-to-neutral and
    ''' once, multiplied by CoefPhNTPhPh, as line-to-line.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)

        Dim VrmsN As New Decimal
        Dim VrmsN1 As New Decimal
        Dim VrmsN2 As New Decimal

        ' Element (0) of each nominal set is read as the voltage. Set 0 feeds the labels without a
        ' suffix, set 1 the labels ending in 1, and set 2 the labels ending in 2.
        Dim VrmsNSet = NomValSet(0)
        Dim VrmsN1Set = NomValSet(1)
        Dim VrmsN2Set = NomValSet(2)

        Dim tmpVal1 As New Decimal
        Dim tmpVal2 As New Decimal
        Dim tmpVal3 As New Decimal

        ' The three scaled bases are computed once, before the Select, and every row reuses them.
        ' With a nominal of 230 and a transformer value of 1, the base is 230. With a transformer
        ' value of 2, the base is 460.
        tmpVal1 = VrmsNSet(0) * Me.NumUpDwn_Cnfg_GnVltTrns.Value
        tmpVal2 = VrmsN1Set(0) * Me.NumUpDwn_Cnfg_GnVltTrns.Value
        tmpVal3 = VrmsN2Set(0) * Me.NumUpDwn_Cnfg_GnVltTrns.Value

        ' Only 0, 1, 2, 3 and 255 are handled and there is no Case Else, so any other RowIx
        ' returns without touching a label.
        Select Case RowIx

            ' Row 0 adds the spinner percentage to the base. For a base of 230 and a spinner of
            ' -15: 230 + 230 * -15 / 100 = 230 - 34.5 = 195.5. A negative spinner therefore gives
            ' a limit below nominal, and zero leaves the limit equal to the base.
            Case 0
                'Gens Undrvltg shd:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ' The line-to-line readout is always derived from the freshly computed
                ' line-to-neutral value, never from a separate spinner. Changing CoefPhNTPhPh
                ' therefore moves every LL label that this routine and MainsVoltLimLblSet write.
                VrmsN1 = VrmsN * CoefPhNTPhPh
                ' The "0.0" format shows exactly one decimal place, so 195.5 shows as 195.5 and
                ' 198.72 shows as 198.7.
                Me.Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                ' The same percentage is applied to the second nominal set, so all three label
                ' groups in a row share one spinner value.
                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

            ' Row 1 uses the same formula as row 0, with NumUpDwn_Cnfg_GnLVltWrn as the
            ' percentage.
            Case 1
                'Gens Undrvltg wrn:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

            ' Row 2 uses NumUpDwn_Cnfg_GnHVltWrn. For a base of 230 and a spinner of 10: 230 + 23
            ' = 253.
            Case 2
                'Gens Ovrvltg wrn:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

            ' Row 3 uses NumUpDwn_Cnfg_GnHVltShd with the same formula and the same three label
            ' groups.
            Case 3
                'Gens Ovrvltg shd:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

            ' Case 255 repeats rows 0 to 3 in that order, writing twenty-four labels in total. Its
            ' formulas duplicate the single-row cases, so any change to one row's arithmetic or
            ' labels must be made in both places to keep the two paths in agreement.
            Case 255
                'Gens Undrvltg shd:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                'Gens Undrvltg wrn:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                'Gens Ovrvltg wrn:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                'Gens Ovrvltg shd:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the generator frequency limit labels. Each nominal frequency is offset by a row's
    ''' spinner percentage, and only one label is written per nominal set, because frequency has no
    ''' line-to-line variant.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)

        Dim FrqN As New Decimal
        Dim FrqN1 As New Decimal
        Dim FrqN2 As New Decimal

        Dim FrqNSet = NomValSet(0)
        Dim FrqN1Set = NomValSet(1)
        Dim FrqN2Set = NomValSet(2)

        Dim tmpVal1 As New Decimal
        Dim tmpVal2 As New Decimal
        Dim tmpVal3 As New Decimal

        ' Frequency comes from element (1) of each nominal set and is used unscaled. The
        ' transformer spinner used for voltage has no effect on these labels.
        tmpVal1 = FrqNSet(1)
        tmpVal2 = FrqN1Set(1)
        tmpVal3 = FrqN2Set(1)

        ' As with voltage, rows 0 to 3 update a single row, 255 updates all four, and any other
        ' value updates nothing.
        Select Case RowIx

            ' For a nominal of 50 and a NumUpDwn_Cnfg_GnLFrqShd value of -5: 50 + 50 * -5 / 100 =
            ' 47.5, shown as 47.5.
            Case 0
                'Gens Undrfrq shd:
                FrqN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", FrqN)

            ' Row 1 applies NumUpDwn_Cnfg_GnLFrqWrn to all three nominal frequencies.
            Case 1
                'Gens Undrfrq wrn:
                FrqN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", FrqN)

            ' Row 2 uses NumUpDwn_Cnfg_GnHFrqWrn. For a nominal of 50 and a spinner of 4, the
            ' label shows 52.0.
            Case 2
                'Gens Ovrfrq wrn:
                FrqN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", FrqN)

            ' Row 3 uses NumUpDwn_Cnfg_GnHFrqShd and writes the labels ending in _Val, _Val1 and
            ' _Val2.
            Case 3
                'Gens Ovrfrq shd:
                FrqN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", FrqN)

            ' The all-rows path repeats cases 0 to 3 in order and must be edited together with
            ' them.
            Case 255
                'Gens Undrfrq shd:
                FrqN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", FrqN)

                'Gens Undrfrq wrn:
                FrqN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", FrqN)

                'Gens Ovrfrq wrn:
                FrqN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Me.Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", FrqN)

                'Gens Ovrfrq shd:
                FrqN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", FrqN)

                FrqN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Me.Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", FrqN)

        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the mains voltage limit labels for rows 0 to 2, or for all of them when RowIx is
    ''' 255. Rows 0 and 1 work like the generator rows. Row 2 starts from the row 0 limit and then
    ''' takes a further percentage off it.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)

        Dim VrmsN As New Decimal
        Dim VrmsN1 As New Decimal
        Dim VrmsN2 As New Decimal
        Dim VrmsNSet = NomValSet(0)
        Dim VrmsN1Set = NomValSet(1)
        Dim VrmsN2Set = NomValSet(2)
        Dim tmpVal1 As New Decimal
        Dim tmpVal2 As New Decimal
        Dim tmpVal3 As New Decimal

        ' The mains bases are scaled by the same NumUpDwn_Cnfg_GnVltTrns value as the generator
        ' bases. A change to that spinner therefore affects the readouts of both routines.
        tmpVal1 = VrmsNSet(0) * Me.NumUpDwn_Cnfg_GnVltTrns.Value
        tmpVal2 = VrmsN1Set(0) * Me.NumUpDwn_Cnfg_GnVltTrns.Value
        tmpVal3 = VrmsN2Set(0) * Me.NumUpDwn_Cnfg_GnVltTrns.Value

        ' This routine has no case 3, so RowIx 3 leaves every mains label as it was.
        Select Case RowIx

            ' Row 0 applies NumUpDwn_Cnfg_MnLVltLim as a signed percentage of the base. A base of
            ' 230 with -10 gives 207.
            Case 0
                'Mains Undrvltg lim:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

            ' Row 1 applies NumUpDwn_Cnfg_MnHVltLim the same way. A base of 230 with 10 gives 253.
            Case 1
                'Mains Ovrvltg lim:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

            ' Row 2 chains two percentages. It first rebuilds the row 0 limit from
            ' NumUpDwn_Cnfg_MnLVltLim, then subtracts NumUpDwn_Cnfg_MnVltDrp percent of that
            ' result. For a base of 230, a limit of -10 and a drop of 4: 230 - 23 = 207, then 207
            ' - 8.28 = 198.72, shown as 198.7.
            Case 2
                'Mains Undrvltg reconn:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                ' The drop is taken from the already-offset value, not from the base, so the two
                ' percentages multiply rather than add. With the numbers above, the result is 230
                ' * 0.9 * 0.96 and not 230 * 0.86.
                VrmsN = VrmsN - (VrmsN * Me.NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                VrmsN = VrmsN - (VrmsN * Me.NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                VrmsN = VrmsN - (VrmsN * Me.NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

            ' The all-rows path runs rows 0, 1 and 2 in order with formulas copied from the single
            ' cases, and any change must be mirrored here.
            Case 255
                'Mains Undrvltg lim:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                'Mains Ovrvltg lim:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                'Mains Undrvltg reconn:
                VrmsN = tmpVal1 + (tmpVal1 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                ' As in case 2, the drop is applied after the low limit, so this value depends on
                ' both NumUpDwn_Cnfg_MnLVltLim and NumUpDwn_Cnfg_MnVltDrp.
                VrmsN = VrmsN - (VrmsN * Me.NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                VrmsN = tmpVal2 + (tmpVal2 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                VrmsN = VrmsN - (VrmsN * Me.NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

                ' The third nominal set goes through the same two steps and fills the labels
                ' ending in 2, which completes the refresh of all mains labels.
                VrmsN = tmpVal3 + (tmpVal3 * Me.NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                VrmsN = VrmsN - (VrmsN * Me.NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                VrmsN1 = VrmsN * CoefPhNTPhPh
                Me.Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", VrmsN)
                Me.Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", VrmsN1)

        End Select
    End Sub

End Class
End Namespace
