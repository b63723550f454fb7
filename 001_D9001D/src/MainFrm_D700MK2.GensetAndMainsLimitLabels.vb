' Computes and shows the voltage and frequency limit values that follow from percentage settings,
' for the generator and for the mains. Each routine reads three nominal-value arrays from
' NomValSet(0), NomValSet(1) and NomValSet(2). It applies a numeric up-down percentage to each
' nominal as value + value × percent / 100 and writes the results, with one decimal, into three
' parallel sets of labels. The voltage routines also scale the nominals by the GnVltTrns up-down
' value and derive a line-to-line figure by multiplying by CoefPhNTPhPh. RowIx picks one limit row
' to refresh, or 255 refreshes every row of that routine.
Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "Scheme"

    ''' <summary>
    ''' Refreshes the generator voltage limit labels for one row (0 to 3) or for all rows (255). For
    ''' each of the three nominal sets it computes a line-to-neutral limit and a line-to-line limit
    ''' and writes both to that set's label pair. Any other RowIx matches no case, so the labels are
    ''' left unchanged.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        Dim PrmVal As Decimal()
        ' Element 0 of each NomValSet array is used as the line-to-neutral nominal. Each value is
        ' copied into a local before PrmVal is reassigned by the next call, so the three reads do
        ' not interfere.
        PrmVal = NomValSet(0)
        Dim GnNomVLNx As Decimal = PrmVal(0)
        PrmVal = NomValSet(1)
        Dim GnNomVLNy As Decimal = PrmVal(0)
        PrmVal = NomValSet(2)
        Dim GnNomVLNz As Decimal = PrmVal(0)

        ' The scaling happens once, before the Select, so every limit in every case uses scaled
        ' nominals. A GnVltTrns value of 1 leaves the nominals as they are.
        GnNomVLNx *= NumUpDwn_Cnfg_GnVltTrns.Value
        GnNomVLNy *= NumUpDwn_Cnfg_GnVltTrns.Value
        GnNomVLNz *= NumUpDwn_Cnfg_GnVltTrns.Value
        Dim GnVLN As Decimal
        Dim GnVLL As Decimal

        ' Each case maps RowIx to one percentage control and its label group. Suffix-free labels
        ' take the x set, labels ending in 1 take the y set and labels ending in 2 take the z set.
        Select Case RowIx
            Case 0 'Under Voltage Shutdown Limit. 
                ' The percentage is added as a signed offset, so a negative setting gives a limit
                ' below nominal. Example: nominal 230, GnVltTrns 1, GnLVltShd −20 gives 230 + 230
                ' × −20 / 100 = 184, shown as "184.0".
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_GnLVltShd.Value / 100D)
                ' The line-to-line value is always derived from the line-to-neutral result just
                ' computed, never from the nominal directly. Any rounding therefore appears only
                ' in the formatted text, not between the two figures.
                GnVLL = GnVLN * CoefPhNTPhPh
                ' "{0:0.0}" rounds the Decimal to one decimal place for display only; the
                ' unrounded values are not kept anywhere.
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_GnLVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_GnLVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", GnVLL)
            ' Same formula as row 0, driven by the GnLVltWrn percentage.
            Case 1 'Under Voltage Alarm Limit.
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_GnLVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_GnLVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_GnLVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", GnVLL)
            ' Same formula driven by GnHVltWrn. A positive percentage here gives a limit above
            ' nominal, for example 230 with 10 gives 253.0.
            Case 2 'Over Voltage Alarm Limit.
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_GnHVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_GnHVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_GnHVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", GnVLL)
            ' Same formula driven by GnHVltShd, written to the GnHVltShd label groups.
            Case 3 'Over Voltage Shutdown Limit
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_GnHVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_GnHVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_GnHVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", GnVLL)
            ' Repeats the four single-row calculations in order 0, 1, 2, 3 with identical
            ' formulas. A change to any single case has to be mirrored here, or the labels will
            ' differ depending on which RowIx last refreshed them.
            Case 255 'Select All Limits. 
                'Under Voltage shutdown limit
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_GnLVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_GnLVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_GnLVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", GnVLL)
                'UnderVoltage alarm limit
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_GnLVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_GnLVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_GnLVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", GnVLL)
                'OverVoltage
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_GnHVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_GnHVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_GnHVltWrn.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                ' The over-voltage shutdown block of the all-rows case, matching case 3.
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_GnHVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_GnHVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_GnHVltShd.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", GnVLL)
        End Select

    End Sub

    ''' <summary>
    ''' Refreshes the generator frequency limit labels for row 0 to 3 or all rows (255), using the
    ''' same nominal + percent offset formula as the voltage routine. There is no line-to-line
    ''' figure here, so each set gets a single label. Unmatched RowIx values change nothing.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        Dim PrmVal As Decimal()
        PrmVal = NomValSet(0)
        ' Element 1 of each NomValSet array is read as the nominal frequency. Unlike the voltage
        ' nominals, these values are not multiplied by the GnVltTrns value.
        Dim GnNomFrqx As Decimal = PrmVal(1)
        PrmVal = NomValSet(1)
        Dim GnNomFrqy As Decimal = PrmVal(1)
        PrmVal = NomValSet(2)
        Dim GnNomFrqz As Decimal = PrmVal(1)

        ' A single working variable is reused for every label; each assignment fully replaces the
        ' previous result before it is formatted.
        Dim GnFrq As Decimal

        Select Case RowIx  'Generator
            Case 0 'Underfrequency Shutdown Limit FrqLimShut 
                ' Example: a nominal of 50 with GnLFrqShd at −8 gives 50 + 50 × −8 / 100 = 46,
                ' shown as "46.0".
                GnFrq = GnNomFrqx + (GnNomFrqx * NumUpDwn_Cnfg_GnLFrqShd.Value / 100D)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqy + (GnNomFrqy * NumUpDwn_Cnfg_GnLFrqShd.Value / 100D)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqz + (GnNomFrqz * NumUpDwn_Cnfg_GnLFrqShd.Value / 100D)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", GnFrq)
            Case 1 'underfrequency alarm limit. FrqLimWrn 
                ' Same formula using the GnLFrqWrn percentage.
                GnFrq = GnNomFrqx + (GnNomFrqx * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100D)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqy + (GnNomFrqy * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100D)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqz + (GnNomFrqz * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100D)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", GnFrq)

            Case 2 'Overfrequency Alarm Limit. FrqWrnOv 
                ' Same formula using GnHFrqWrn. For example, 50 with 4 gives 52.0.
                GnFrq = GnNomFrqx + (GnNomFrqx * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100D)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqy + (GnNomFrqy * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100D)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqz + (GnNomFrqz * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100D)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", GnFrq)

            Case 3 'Overfrequency Shutdown Limit FrqLimShutOv 
                ' Same formula using GnHFrqShd.
                GnFrq = GnNomFrqx + (GnNomFrqx * NumUpDwn_Cnfg_GnHFrqShd.Value / 100D)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqy + (GnNomFrqy * NumUpDwn_Cnfg_GnHFrqShd.Value / 100D)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqz + (GnNomFrqz * NumUpDwn_Cnfg_GnHFrqShd.Value / 100D)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", GnFrq)

            ' Recomputes all four frequency rows in the same order and with the same formulas as
            ' cases 0 to 3. Both places must be kept in step when the calculation changes.
            Case 255 'All frequency limits
                GnFrq = GnNomFrqx + (GnNomFrqx * NumUpDwn_Cnfg_GnLFrqShd.Value / 100D)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqy + (GnNomFrqy * NumUpDwn_Cnfg_GnLFrqShd.Value / 100D)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqz + (GnNomFrqz * NumUpDwn_Cnfg_GnLFrqShd.Value / 100D)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", GnFrq)

                'alarm Limit
                GnFrq = GnNomFrqx + (GnNomFrqx * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100D)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqy + (GnNomFrqy * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100D)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqz + (GnNomFrqz * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100D)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", GnFrq)

                ' The over-frequency alarm block, matching case 2.
                GnFrq = GnNomFrqx + (GnNomFrqx * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100D)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqy + (GnNomFrqy * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100D)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqz + (GnNomFrqz * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100D)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", GnFrq)

                ' The over-frequency shutdown block, matching case 3.
                GnFrq = GnNomFrqx + (GnNomFrqx * NumUpDwn_Cnfg_GnHFrqShd.Value / 100D)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqy + (GnNomFrqy * NumUpDwn_Cnfg_GnHFrqShd.Value / 100D)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", GnFrq)

                GnFrq = GnNomFrqz + (GnNomFrqz * NumUpDwn_Cnfg_GnHFrqShd.Value / 100D)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", GnFrq)
        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the mains voltage limit labels: the under-voltage limit (row 0), the over-voltage
    ''' limit (row 1), the voltage-drop level (row 2), or all three (255). It reads the same
    ''' NomValSet element 0 nominals and applies the same GnVltTrns scaling as the generator voltage
    ''' routine, so both screens start from identical scaled nominals.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        Dim PrmVal As Decimal()
        PrmVal = NomValSet(0)
        Dim GnNomVLNx As Decimal = PrmVal(0)
        PrmVal = NomValSet(1)
        Dim GnNomVLNy As Decimal = PrmVal(0)
        PrmVal = NomValSet(2)
        Dim GnNomVLNz As Decimal = PrmVal(0)

        ' The scaling is applied before any case runs, so the under-voltage, over-voltage and drop
        ' figures all use scaled values.
        GnNomVLNx *= NumUpDwn_Cnfg_GnVltTrns.Value
        GnNomVLNy *= NumUpDwn_Cnfg_GnVltTrns.Value
        GnNomVLNz *= NumUpDwn_Cnfg_GnVltTrns.Value
        Dim GnVLN As Decimal
        Dim GnVLL As Decimal

        Select Case RowIx
            Case 0 'Mains Under Voltage Limit
                ' Example: nominal 230, GnVltTrns 1, MnLVltLim −10 gives 207 line-to-neutral,
                ' shown as "207.0". Line-to-line is 207 × CoefPhNTPhPh.
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", GnVLL)
            Case 1 'Mains OV 1 Limit
                ' Same offset formula, driven by the MnHVltLim percentage.
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_MnHVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_MnHVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_MnHVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", GnVLL)
            ' The drop level is measured from the mains under-voltage limit rather than from
            ' nominal. Changing MnLVltLim therefore changes these labels too, but they are updated
            ' only when RowIx is 2 or 255.
            Case 2 'Mains V Drop 
                ' The first step rebuilds the under-voltage limit exactly as row 0 does.
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                ' The second step subtracts the drop percentage of that limit, so a positive
                ' MnVltDrp lowers the value. Example: 207 with MnVltDrp 4 gives 207 − 8.28 =
                ' 198.72, shown as "198.7".
                GnVLN = GnVLN - (GnVLN * NumUpDwn_Cnfg_MnVltDrp.Value / 100D)
                ' Line-to-line is taken from the already reduced line-to-neutral value, so it
                ' reflects both percentages.
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLN = GnVLN - (GnVLN * NumUpDwn_Cnfg_MnVltDrp.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLN = GnVLN - (GnVLN * NumUpDwn_Cnfg_MnVltDrp.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", GnVLL)
            ' Recomputes rows 0, 1 and 2 in order with the same formulas as the single-row cases,
            ' which must be kept identical to them.
            Case 255 'Select All Mains Limits
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                ' The mains over-voltage block, matching case 1.
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_MnHVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_MnHVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_MnHVltLim.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                ' The voltage-drop block, again chaining the under-voltage offset and then the
                ' drop reduction, as in case 2.
                GnVLN = GnNomVLNx + (GnNomVLNx * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLN = GnVLN - (GnVLN * NumUpDwn_Cnfg_MnVltDrp.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNy + (GnNomVLNy * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLN = GnVLN - (GnVLN * NumUpDwn_Cnfg_MnVltDrp.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", GnVLL)

                GnVLN = GnNomVLNz + (GnNomVLNz * NumUpDwn_Cnfg_MnLVltLim.Value / 100D)
                GnVLN = GnVLN - (GnVLN * NumUpDwn_Cnfg_MnVltDrp.Value / 100D)
                GnVLL = GnVLN * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", GnVLN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", GnVLL)

        End Select
    End Sub

#End Region

End Class
End Namespace
