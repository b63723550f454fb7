' Computes the absolute voltage and frequency thresholds that sit beside the percentage settings
' on the limits page, and writes them into labels for each of three nominal sets. Each routine
' reads three Decimal arrays from NomValSet(0), NomValSet(1) and NomValSet(2), taking element 0 as
' a voltage scaled by NumUpDwn_Cnfg_GnVltTrns and element 1 as a frequency. It then applies a
' percentage from a NumericUpDown as nominal plus nominal times percent over 100. RowIx picks one
' limit row to refresh, and 255 refreshes every row. Nothing is kept between calls, so labels only
' change when one of these routines runs again.
Option Explicit On

Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Limits Tab page*********************************************************"


    ''' <summary>
    ''' Refreshes the generator voltage limit labels for one row (0 to 3) or, with RowIx 255, for
    ''' all four rows. Each row writes six labels: a line-to-neutral and a line-to-line value for
    ''' each of the three nominal sets. Any other RowIx matches no Case, so no label changes, though
    ''' NomValSet is still called and the nominal voltages are still computed first.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        ' All three arrays are fetched on every call, even when only one row is refreshed. Each
        ' array needs at least one element here, or the index read below throws before the Select
        ' Case is reached.
        Dim GnFrq10 As Decimal() = NomValSet(0)
        Dim GnFrq11 As Decimal() = NomValSet(1)
        Dim GnFrq12 As Decimal() = NomValSet(2)

        ' GnNomLNVolt0 and GnNomLLVolt0 are reused as scratch values for every label pair. Each LL
        ' value is computed from the LN value just above it, so the two lines must stay in that
        ' order.
        Dim GnNomVolt10 As Decimal, GnNomVolt11 As Decimal, GnNomVolt12 As Decimal
        Dim GnNomLNVolt0 As Decimal
        Dim GnNomLLVolt0 As Decimal

        ' Every limit below is derived from these scaled nominals, so a ratio of 1 leaves the
        ' nominal as it is. For example, element 0 of 230 with a ratio of 1 gives 230, and a ratio
        ' of 2 gives 460.
        GnNomVolt10 = GnFrq10(0) * NumUpDwn_Cnfg_GnVltTrns.Value      'take in count CT Ratio
        GnNomVolt11 = GnFrq11(0) * NumUpDwn_Cnfg_GnVltTrns.Value      'take in count CT Ratio
        GnNomVolt12 = GnFrq12(0) * NumUpDwn_Cnfg_GnVltTrns.Value      'take in count CT Ratio

        ' The row number chooses which percentage control is applied. Case 255 repeats the bodies
        ' of Cases 0 through 3 in the same order, so any change to one row's formula has to be
        ' made in both places.
        Select Case RowIx
            ' Row 0 applies NumUpDwn_Cnfg_GnLVltShd. The result is nominal plus nominal times
            ' percent over 100, so a setting of -10 on 230 gives 230 + (-23) = 207.0, and a
            ' setting of 10 gives 253.0.
            Case 0      'limit row
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)   'LN Value
                ' The LL label is always the LN limit multiplied by CoefPhNTPhPh, never computed
                ' separately from the nominal, so both labels move together when the percentage
                ' changes.
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                ' "{0:0.0}" always shows one decimal place and uses the current culture's decimal
                ' separator. For example, 207 is shown as 207.0.
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                ' Same formula for the second nominal set (NomValSet(1)), written to the labels
                ' with the 1 suffix.
                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                ' Same formula for the third nominal set (NomValSet(2)), written to the labels
                ' with the 2 suffix.
                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

            ' Row 1 uses NumUpDwn_Cnfg_GnLVltWrn with the same nominal-plus-percent formula. For
            ' example, 230 with 5 gives 241.5.
            Case 1      'limit row
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

            ' Row 2 uses NumUpDwn_Cnfg_GnHVltWrn. The sign of the control value alone decides
            ' whether the label ends up above or below the nominal.
            Case 2      'limit row
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

            ' Row 3 uses NumUpDwn_Cnfg_GnHVltShd and writes the GnHVltShd, GnHVltShd1 and
            ' GnHVltShd2 label pairs.
            Case 3      'limit row
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

            ' Refreshes all twelve label pairs, row by row (LVltShd, LVltWrn, HVltWrn, HVltShd),
            ' each for nominal sets 0, 1 and 2. This gives the same result as calling the routine
            ' with 0, 1, 2 and 3 in turn.
            Case 255    'all must be update
                ' Low shutdown row, identical to Case 0.
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                ' Low warning row, identical to Case 1.
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                ' High warning row, identical to Case 2.
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                ' High shutdown row, identical to Case 3.
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the generator frequency limit labels for one row (0 to 3), or for all rows with
    ''' RowIx 255. There is one label per nominal set and no line-to-line counterpart. Other RowIx
    ''' values change nothing.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        ' Element 1 of each array is read, so every array returned by NomValSet must have at least
        ' two elements, whatever the RowIx.
        Dim GnFrq10 As Decimal() = NomValSet(0)
        Dim GnFrq11 As Decimal() = NomValSet(1)
        Dim GnFrq12 As Decimal() = NomValSet(2)

        Dim GnNomfrq10 As Decimal, GnNomfrq11 As Decimal, GnNomfrq12 As Decimal
        Dim GnNomLFrq0 As Decimal

        ' Frequency is not multiplied by the transformer ratio. The percentage is applied to the
        ' raw element 1.
        GnNomfrq10 = GnFrq10(1)           'nominal freq sample
        GnNomfrq11 = GnFrq11(1)           'nominal freq sample
        GnNomfrq12 = GnFrq12(1)           'nominal freq sample

        ' Each Case uses a single scratch variable, GnNomLFrq0, recomputed from the matching
        ' nominal before each label write.
        Select Case RowIx
            Case 0      'limit row
                ' For example, a nominal of 50 with NumUpDwn_Cnfg_GnLFrqShd at -4 gives 50 + (50 ×
                ' -4 / 100) = 48.0, and a nominal of 60 with the same setting gives 57.6.
                GnNomLFrq0 = GnNomfrq10 + (GnNomfrq10 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                ' One decimal place is shown, so a result such as 49.75 is rounded for display
                ' only. The computed Decimal is not kept anywhere.
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq11 + (GnNomfrq11 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq12 + (GnNomfrq12 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", GnNomLFrq0)

            ' Row 1 uses NumUpDwn_Cnfg_GnLFrqWrn for all three nominal sets.
            Case 1      'limit row
                GnNomLFrq0 = GnNomfrq10 + (GnNomfrq10 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq11 + (GnNomfrq11 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq12 + (GnNomfrq12 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", GnNomLFrq0)

            ' Row 2 uses NumUpDwn_Cnfg_GnHFrqWrn. For example, 50 with 2 gives 51.0.
            Case 2      'limit row
                GnNomLFrq0 = GnNomfrq10 + (GnNomfrq10 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq11 + (GnNomfrq11 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq12 + (GnNomfrq12 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", GnNomLFrq0)

            ' Row 3 uses NumUpDwn_Cnfg_GnHFrqShd and writes the GnHFrqShd labels without a suffix,
            ' then with suffixes 1 and 2.
            Case 3      'limit row
                GnNomLFrq0 = GnNomfrq10 + (GnNomfrq10 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq11 + (GnNomfrq11 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq12 + (GnNomfrq12 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", GnNomLFrq0)

            ' Repeats Cases 0 to 3 in order (LFrqShd, LFrqWrn, HFrqWrn, HFrqShd), filling all
            ' twelve frequency labels.
            Case 255    'all must be refreshed
                GnNomLFrq0 = GnNomfrq10 + (GnNomfrq10 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq11 + (GnNomfrq11 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq12 + (GnNomfrq12 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", GnNomLFrq0)

                ' Low warning row, identical to Case 1.
                GnNomLFrq0 = GnNomfrq10 + (GnNomfrq10 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq11 + (GnNomfrq11 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq12 + (GnNomfrq12 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", GnNomLFrq0)

                ' High warning row, identical to Case 2.
                GnNomLFrq0 = GnNomfrq10 + (GnNomfrq10 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq11 + (GnNomfrq11 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq12 + (GnNomfrq12 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", GnNomLFrq0)

                ' High shutdown row, identical to Case 3.
                GnNomLFrq0 = GnNomfrq10 + (GnNomfrq10 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq11 + (GnNomfrq11 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", GnNomLFrq0)

                GnNomLFrq0 = GnNomfrq12 + (GnNomfrq12 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", GnNomLFrq0)

        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the mains voltage limit labels: row 0 for the low limit, row 1 for the high limit,
    ''' row 2 for the drop value, or all three with 255. It uses the same nominal arrays and the
    ''' same NumUpDwn_Cnfg_GnVltTrns scaling as the generator routine, so a change to either input
    ''' also changes these labels. RowIx 3 or any other unlisted value updates nothing.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        ' Element 0 of each array is read here, as in the generator voltage routine.
        Dim GnFrq10 As Decimal() = NomValSet(0)
        Dim GnFrq11 As Decimal() = NomValSet(1)
        Dim GnFrq12 As Decimal() = NomValSet(2)

        Dim GnNomVolt10 As Decimal, GnNomVolt11 As Decimal, GnNomVolt12 As Decimal
        Dim GnNomLNVolt0 As Decimal
        Dim GnNomLLVolt0 As Decimal

        ' The scaled nominals are computed once, before the row is chosen, and shared by every
        ' Case below.
        GnNomVolt10 = GnFrq10(0) * NumUpDwn_Cnfg_GnVltTrns.Value      'take in count CT Ratio
        GnNomVolt11 = GnFrq11(0) * NumUpDwn_Cnfg_GnVltTrns.Value      'take in count CT Ratio
        GnNomVolt12 = GnFrq12(0) * NumUpDwn_Cnfg_GnVltTrns.Value      'take in count CT Ratio

        ' Unlike the generator routine, there are only three rows, and the third one is derived
        ' from the first.
        Select Case RowIx
            ' Row 0 applies NumUpDwn_Cnfg_MnLVltLim. For example, 230 with -15 gives 230 - 34.5 =
            ' 195.5, and the LL label shows 195.5 × CoefPhNTPhPh.
            Case 0      'limit row
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

            ' Row 1 applies NumUpDwn_Cnfg_MnHVltLim in the same way. For example, 230 with 10
            ' gives 253.0.
            Case 1      'limit row
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

            ' The drop row depends on two controls. A change to NumUpDwn_Cnfg_MnLVltLim alters
            ' these labels as well as row 0, so callers refreshing only row 0 leave the drop
            ' labels showing the old low limit.
            Case 2      'limit row
                ' The low limit is recomputed here rather than read back from the row 0 label, so
                ' the drop value is based on the full Decimal and not on the one-decimal display.
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                ' The drop percentage is taken off the low limit, not off the nominal. For
                ' example, nominal 230, low limit -10 and drop 10 give 207, then 207 - 20.7 =
                ' 186.3, which differs from 230 × (1 - 0.20) = 184.0.
                GnNomLNVolt0 = GnNomLNVolt0 - (GnNomLNVolt0 * NumUpDwn_Cnfg_MnVltDrp.Value / 100)   'LN Value with Drop
                ' The LL value is taken after the drop has been applied, so both labels show the
                ' dropped voltage.
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                ' Same two-step calculation for the second nominal set, written to the MnVltDrp1
                ' labels.
                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLNVolt0 = GnNomLNVolt0 - (GnNomLNVolt0 * NumUpDwn_Cnfg_MnVltDrp.Value / 100)   'LN Value with Drop
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                ' Same two-step calculation for the third nominal set, written to the MnVltDrp2
                ' labels.
                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLNVolt0 = GnNomLNVolt0 - (GnNomLNVolt0 * NumUpDwn_Cnfg_MnVltDrp.Value / 100)   'LN Value with Drop
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

            ' Refreshes the low limit, high limit and drop rows in that order for all three
            ' nominal sets, matching Cases 0, 1 and 2 line for line.
            Case 255    'all must be updated
                ' Low limit row, identical to Case 0.
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                ' High limit row, identical to Case 1.
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)   'LN Value
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                ' Drop row, identical to Case 2. The low limit is recomputed from
                ' NumUpDwn_Cnfg_MnLVltLim before the drop percentage is subtracted.
                GnNomLNVolt0 = GnNomVolt10 + (GnNomVolt10 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLNVolt0 = GnNomLNVolt0 - (GnNomLNVolt0 * NumUpDwn_Cnfg_MnVltDrp.Value / 100)   'LN Value with Drop
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                GnNomLNVolt0 = GnNomVolt11 + (GnNomVolt11 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLNVolt0 = GnNomLNVolt0 - (GnNomLNVolt0 * NumUpDwn_Cnfg_MnVltDrp.Value / 100)   'LN Value with Drop
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

                ' Third nominal set of the drop row. The order of the steps is the same: low limit
                ' percentage, then drop percentage, then the LL coefficient.
                GnNomLNVolt0 = GnNomVolt12 + (GnNomVolt12 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)   'LN Value
                GnNomLNVolt0 = GnNomLNVolt0 - (GnNomLNVolt0 * NumUpDwn_Cnfg_MnVltDrp.Value / 100)   'LN Value with Drop
                GnNomLLVolt0 = GnNomLNVolt0 * CoefPhNTPhPh                                          'LL Value
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", GnNomLNVolt0)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", GnNomLLVolt0)

        End Select
    End Sub

#End Region

End Class
End Namespace
