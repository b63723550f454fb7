' Converts the percentage limit settings on the genset and mains configuration controls into
' absolute per-phase values and writes them to display labels. Each of the three methods calls
' NomValSet with 0, 1 and 2 to get one nominal array per phase. It then turns every percentage
' into nominal plus that percentage of nominal and formats the result to one decimal place.
' Voltage limits get both a line-to-neutral value and a line-to-line value, the second found by
' multiplying by CoefPhNTPhPh; frequency limits get a single value per phase. A RowIx argument
' picks one limit row to refresh, or 255 to refresh every row, and the methods keep no state
' between calls, reading the controls afresh each time.
Imports System.IO.File
Imports System.Data.SqlClient
Imports DefineDefaults
Imports D9001D.CommonConstants
Imports D9001D.D9001D_Constants
Imports D9001D.DeviceConstants
Imports D9001D.DeviceConstants_D500MK2
Imports D9001D.DeviceConstants_D500MK2.DeviceConstants
Imports D9001D.DeviceControls
Imports D9001D.DeviceControls_D500MK2
Imports D9001D.ReportConstants

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits Form

    ''' <summary>
    ''' Recomputes the genset voltage limit labels for one row or for all rows. RowIx 0 to 3 select
    ''' low voltage shutdown, low voltage warning, high voltage warning and high voltage shutdown.
    ''' 255 refreshes all four in that same order. Any other value leaves every label unchanged,
    ''' because the Select has no Case Else.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        '++Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        '++
        '++    Purpose: Display the VoltLim Values on labels
        Dim NomValsPh1() As Decimal
        Dim NomValsPh2() As Decimal
        Dim NomValsPh3() As Decimal

        'Ph1
        NomValsPh1 = NomValSet(0)
        'Ph2
        NomValsPh2 = NomValSet(1)
        'Ph3
        NomValsPh3 = NomValSet(2)

        ' Each phase's base is index 0 of its NomValSet array times the GnVltTrns control's value.
        ' A control value of 1 leaves the nominal unchanged, and every label below scales linearly
        ' with that control. Each array must hold at least one element, or the indexing throws.
        Dim VltGnValPh1 As Decimal
        Dim VltGnValPh2 As Decimal
        Dim VltGnValPh3 As Decimal

        'nominal voltage
        VltGnValPh1 = NomValsPh1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        ' Phases 2 and 3 use the same multiplier as phase 1; only the nominal taken from NomValSet
        ' differs by phase.
        VltGnValPh2 = NomValsPh2(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        VltGnValPh3 = NomValsPh3(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        'calculate values
        Dim TempLN As Decimal
        ' TempLN and TempLL are reused for every phase and every limit. Each LL value must be
        ' computed straight after its LN value, before TempLN is overwritten for the next phase.
        Dim TempLL As Decimal

        ' Worked example for any row: a nominal of 230 with multiplier 1 and a setting of -10
        ' gives 230 + (230 * -10) / 100 = 207, shown as 207.0. A setting of 10 gives 253.0. The
        ' percentage is always added, so a limit below nominal needs a negative setting.
        Select Case RowIx
            ' Row 0 updates only the GnLVltShd labels. Labels with no suffix, suffix 1 and suffix
            ' 2 hold phases 1, 2 and 3.
            Case 0
                'LowVoltage Shutdown

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                ' Only the displayed text is rounded to one decimal place; TempLN keeps full
                ' Decimal precision, so TempLL below is derived from the unrounded value.
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", TempLN)
                ' The line-to-line value is the line-to-neutral limit times CoefPhNTPhPh, so it
                ' carries the same percentage offset from nominal.
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", TempLL)
                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                ' Phase 2 repeats the phase 1 formula with its own base voltage. Phases with
                ' different nominals therefore show different limits, even though the percentage
                ' control is shared.
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", TempLL)
                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", TempLL)

            ' Row 1 applies the GnLVltWrn percentage to the same three bases and writes only the
            ' GnLVltWrn labels.
            Case 1
                'LowVoltage Warning

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", TempLL)

            ' Row 2 applies the GnHVltWrn percentage, with the same LN-then-LL order per phase.
            Case 2
                'HighVoltage Warning

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", TempLL)

            ' Row 3 applies the GnHVltShd percentage to each phase's base.
            Case 3
                'HighVoltage Shutdown

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", TempLL)

            ' Row 255 repeats the bodies of rows 0 to 3 in order and writes exactly the same
            ' labels. A formula or label changed in a single-row case must also be changed here,
            ' or the two paths will show different values for the same settings.
            Case 255
                'All limits

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'LowVoltage Warning

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                ' These are the same GnLVltWrn values that row 1 produces.
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'HighVoltage Warning

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                ' These are the same GnHVltWrn values that row 2 produces.
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'HighVoltage Shutdown

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                ' These are the same GnHVltShd values that row 3 produces; this is the last group
                ' written in the all-rows path.
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", TempLL)

        End Select
    End Sub

    ''' <summary>
    ''' Recomputes the genset frequency limit labels. RowIx 0 to 3 select low frequency shutdown,
    ''' low frequency warning, high frequency warning and high frequency shutdown. 255 refreshes all
    ''' four, and any other value changes nothing.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        '++Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        '++
        '++    Purpose: Display the FrqLim Values on labels
        Dim NomValsPh1() As Decimal
        Dim NomValsPh2() As Decimal
        Dim NomValsPh3() As Decimal

        'Ph1
        NomValsPh1 = NomValSet(0)
        'Ph2
        NomValsPh2 = NomValSet(1)
        'Ph3
        NomValsPh3 = NomValSet(2)

        ' Frequency bases are index 1 of each phase's NomValSet array, so those arrays need at
        ' least two elements. Unlike the voltage methods, no multiplier control is applied to the
        ' base.
        Dim FrqGnVal1 As Decimal
        Dim FrqGnVal2 As Decimal
        Dim FrqGnVal3 As Decimal

        'nominal frequency
        FrqGnVal1 = NomValsPh1(1)
        FrqGnVal2 = NomValsPh2(1)
        FrqGnVal3 = NomValsPh3(1)

        'calculate values
        Dim TempVal As Decimal

        ' Example: a nominal of 50 with a setting of -5 gives 50 + (50 * -5) / 100 = 47.5, shown
        ' as 47.5. A setting of 4 gives 52.0. Each phase gets a single value, with no
        ' line-to-neutral and line-to-line pair.
        Select Case RowIx
            ' Row 0 uses GnLFrqShd. Label suffixes none, 1 and 2 again hold phases 1, 2 and 3.
            Case 0
                'LowFrequency Shutdown

                'Ph1
                TempVal = FrqGnVal1 + (FrqGnVal1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                ' TempVal is reused across phases, so each label is written straight after its own
                ' value is computed.
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", TempVal)
                'Ph2
                TempVal = FrqGnVal2 + (FrqGnVal2 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", TempVal)
                'Ph3
                TempVal = FrqGnVal3 + (FrqGnVal3 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                ' Phase 3 uses its own base from NomValSet(2) with the same shared percentage
                ' control.
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", TempVal)

            ' Row 1 applies the GnLFrqWrn percentage to each phase's frequency base.
            Case 1
                'LowFrequency Warning

                'Ph1
                TempVal = FrqGnVal1 + (FrqGnVal1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", TempVal)
                'Ph2
                TempVal = FrqGnVal2 + (FrqGnVal2 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", TempVal)
                'Ph3
                TempVal = FrqGnVal3 + (FrqGnVal3 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", TempVal)

            ' Row 2 applies the GnHFrqWrn percentage.
            Case 2
                'HighFrequency Warning

                'Ph1
                TempVal = FrqGnVal1 + (FrqGnVal1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", TempVal)
                'Ph2
                TempVal = FrqGnVal2 + (FrqGnVal2 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", TempVal)
                'Ph3
                TempVal = FrqGnVal3 + (FrqGnVal3 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", TempVal)

            ' Row 3 applies the GnHFrqShd percentage.
            Case 3
                'HighFrequency Shutdown

                'Ph1
                TempVal = FrqGnVal1 + (FrqGnVal1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", TempVal)
                'Ph2
                TempVal = FrqGnVal2 + (FrqGnVal2 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", TempVal)
                'Ph3
                TempVal = FrqGnVal3 + (FrqGnVal3 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", TempVal)

            ' Row 255 repeats rows 0 to 3 in order on the same labels, so an edit to a single-row
            ' case needs a matching edit here.
            Case 255
                'All limits

                'LowFrequency Shutdown

                'Ph1
                TempVal = FrqGnVal1 + (FrqGnVal1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", TempVal)
                'Ph2
                TempVal = FrqGnVal2 + (FrqGnVal2 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", TempVal)
                'Ph3
                TempVal = FrqGnVal3 + (FrqGnVal3 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", TempVal)

                'LowFrequency Warning

                'Ph1
                TempVal = FrqGnVal1 + (FrqGnVal1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", TempVal)
                'Ph2
                TempVal = FrqGnVal2 + (FrqGnVal2 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", TempVal)
                'Ph3
                TempVal = FrqGnVal3 + (FrqGnVal3 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", TempVal)

                'HighFrequency Warning

                'Ph1
                TempVal = FrqGnVal1 + (FrqGnVal1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", TempVal)
                'Ph2
                TempVal = FrqGnVal2 + (FrqGnVal2 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", TempVal)
                'Ph3
                TempVal = FrqGnVal3 + (FrqGnVal3 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", TempVal)

                'HighFrequency Shutdown

                'Ph1
                TempVal = FrqGnVal1 + (FrqGnVal1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", TempVal)
                'Ph2
                TempVal = FrqGnVal2 + (FrqGnVal2 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", TempVal)
                'Ph3
                TempVal = FrqGnVal3 + (FrqGnVal3 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", TempVal)
        End Select
    End Sub

    ''' <summary>
    ''' Recomputes the mains voltage limit labels. RowIx 0 is the low limit, 1 the high limit and 2
    ''' the voltage drop. 255 refreshes all three, and any other value, including 3, changes
    ''' nothing.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        '++Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        '++
        '++    Purpose: Display the VoltLim Values on labels
        Dim NomValsPh1() As Decimal
        Dim NomValsPh2() As Decimal
        Dim NomValsPh3() As Decimal

        'Ph1
        NomValsPh1 = NomValSet(0)
        'Ph2
        NomValsPh2 = NomValSet(1)
        'Ph3
        NomValsPh3 = NomValSet(2)

        ' The mains bases are computed exactly as in GensVoltLimLblSet: index 0 of each NomValSet
        ' array times the GnVltTrns control's value. Changing that control therefore shifts the
        ' mains labels as well as the genset ones.
        Dim VltGnValPh1 As Decimal
        Dim VltGnValPh2 As Decimal
        Dim VltGnValPh3 As Decimal

        'nominal voltage
        VltGnValPh1 = NomValsPh1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        ' As on the genset side, each phase's mains base differs only by its nominal, not by its
        ' multiplier.
        VltGnValPh2 = NomValsPh2(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        VltGnValPh3 = NomValsPh3(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        'calculate values
        Dim TempLN As Decimal
        Dim TempLL As Decimal

        Select Case RowIx
            ' Row 0 adds the MnLVltLim percentage to each base, following the same LN-then-LL
            ' pattern as the genset rows.
            Case 0
                'Low Voltage Limit

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", TempLL)

            ' Row 1 applies the MnHVltLim percentage, writing only the MnHVltLim labels.
            Case 1
                'High Voltage Limit

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", TempLL)

            ' Row 2 depends on two controls. It first forms the low voltage limit from MnLVltLim,
            ' then subtracts MnVltDrp percent of that result. The drop is therefore relative to
            ' the low limit rather than to the nominal, and changing MnLVltLim alters these labels
            ' too.
            Case 2
                'Voltage Drop Limit

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                ' Example: a base of 230 with MnLVltLim at -10 gives 207. MnVltDrp at 10 then
                ' gives 207 - (207 * 10) / 100 = 186.3. The drop is subtracted, so a positive
                ' setting lowers the value, the opposite sign convention to the other percentages.
                TempLN = TempLN - (TempLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                ' The LL value is taken from the LN value after both percentage steps, so it
                ' includes the drop.
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                ' Phase 2 repeats both steps on its own base; TempLN is overwritten twice before
                ' being displayed.
                TempLN = TempLN - (TempLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                TempLN = TempLN - (TempLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", TempLL)

            ' Row 255 repeats rows 0 to 2 in order on the same labels. Because the drop rows
            ' reread MnLVltLim, they stay consistent with the low limit rows only while both use
            ' the same formula.
            Case 255
                'All limits

                'Low Voltage Limit

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                ' These are the same MnLVltLim values that row 0 produces.
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'High Voltage Limit

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                ' These are the same MnHVltLim values that row 1 produces.
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Voltage Drop Limit

                'Ph1
                'LN
                TempLN = VltGnValPh1 + (VltGnValPh1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                ' This is the same two-step calculation as row 2: the low limit offset first, then
                ' the drop taken from that result.
                TempLN = TempLN - (TempLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph2
                'LN
                TempLN = VltGnValPh2 + (VltGnValPh2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                TempLN = TempLN - (TempLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", TempLL)

                'Ph3
                'LN
                TempLN = VltGnValPh3 + (VltGnValPh3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                TempLN = TempLN - (TempLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                'LL
                TempLL = TempLN * CoefPhNTPhPh
                ' Phase 3 drop labels are the last ones written, so after a 255 call every mains
                ' limit label reflects the current control values.
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", TempLN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", TempLL)
        End Select
    End Sub

End Class
End Namespace
