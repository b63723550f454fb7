' Computes absolute engine-speed, generator-voltage and generator-frequency limits from percentage
' settings on the form, and writes each limit to labels for three sets of nominal values.
' NomValSet gathers one set's nominal voltage, frequency and speed from numeric controls into a
' three-element array. Each limit-label method calls it for sets 0, 1 and 2, applies the chosen
' row's percentage to each nominal, and fills one label per set. Row index 0 to 3 refreshes one
' limit row, and 255 refreshes all four in row order. RfrshDisplydVal separately shows
' voltage-related settings both as entered and multiplied by the GnVltTrns control; nothing is
' cached, so every call reads the controls afresh.
Imports System
Imports System.IO.Ports
Imports System.Management
Imports System.Math
Imports System.Convert

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes engine-speed limit labels for one row (0 to 3) or, with 255, for all four rows.
    ''' Each limit is nominal + nominal * percent / 100. It lies below nominal only when the
    ''' percentage control holds a negative value, because the percentage is always added. Any other
    ''' RowIx matches no case and leaves every label unchanged.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)

        ' All three nominal sets are rebuilt from the controls on every call, so the labels follow
        ' the current control values even when only one row is refreshed.
        Dim SlctNomVal1 As Decimal() = NomValSet(0)
        Dim SlctNomVal2 As Decimal() = NomValSet(1)
        Dim SlctNomVal3 As Decimal() = NomValSet(2)

        ' Index 2 of each NomValSet array is filled from the NumUpDwn_Cnfg_Rpm1/2/3 controls.
        Dim Nom_Rpm1 As Decimal = SlctNomVal1(2)
        Dim Nom_Rpm2 As Decimal = SlctNomVal2(2)
        Dim Nom_Rpm3 As Decimal = SlctNomVal3(2)

        Dim Val_LimSet As Decimal

        Select Case RowIx

            ' Row 0 uses the NumUpDwn_Cnfg_ShtDwnLLim_Rpm percentage. The unsuffixed, Val1 and
            ' Val2 labels hold the result for nominal sets 0, 1 and 2 in that order.
            Case 0

                'Row = 0
                'Shut Down

                'Cnfg_ShtDwnLLim_Rpm
                Val_LimSet = Nom_Rpm1 + (Nom_Rpm1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                ' The "{0:0}" format rounds to a whole number. For example, a nominal of 1500 with
                ' -10 percent gives 1500 + (1500 * -10) / 100 = 1350, shown as "1350".
                Me.Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm2 + (Nom_Rpm2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm3 + (Nom_Rpm3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", Val_LimSet)


            ' Row 1 applies the NumUpDwn_Cnfg_WrnLLim_Rpm percentage to the same three nominal
            ' speeds.
            Case 1

                'Row = 1
                'Alarm

                'Cnfg_WrnLLim_Rpm
                Val_LimSet = Nom_Rpm1 + (Nom_Rpm1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm2 + (Nom_Rpm2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm3 + (Nom_Rpm3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", Val_LimSet)


            ' Row 2 applies the NumUpDwn_Cnfg_WrnHLim_Rpm percentage. A nominal of 1500 with +5
            ' percent gives 1575.
            Case 2

                'Row = 2
                'Warning

                'Cnfg_WrnHLim_Rpm
                Val_LimSet = Nom_Rpm1 + (Nom_Rpm1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm2 + (Nom_Rpm2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm3 + (Nom_Rpm3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", Val_LimSet)


            ' Row 3 applies the NumUpDwn_Cnfg_ShtDwnHLim_Rpm percentage to the three nominal
            ' speeds.
            Case 3

                'Row = 3
                'Shut Down

                'Cnfg_ShtDwnHLim_Rpm
                Val_LimSet = Nom_Rpm1 + (Nom_Rpm1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm2 + (Nom_Rpm2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm3 + (Nom_Rpm3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", Val_LimSet)


            ' 255 repeats rows 0, 1, 2 and 3 in order, with the same formulas and labels as the
            ' single-row cases. A change to one row's formula must therefore be made in both
            ' places to keep them consistent.
            Case 255

                'Row = 0
                'Shut Down

                'Cnfg_ShtDwnLLim_Rpm
                Val_LimSet = Nom_Rpm1 + (Nom_Rpm1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm2 + (Nom_Rpm2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm3 + (Nom_Rpm3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", Val_LimSet)


                'Row = 1
                'Alarm

                'Cnfg_WrnLLim_Rpm
                Val_LimSet = Nom_Rpm1 + (Nom_Rpm1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                ' Same row 1 computation as case 1, applied here as part of the full refresh.
                Me.Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm2 + (Nom_Rpm2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm3 + (Nom_Rpm3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", Val_LimSet)

                'Row = 2
                'Warning

                'Cnfg_WrnHLim_Rpm
                Val_LimSet = Nom_Rpm1 + (Nom_Rpm1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                ' Same row 2 computation as case 2.
                Me.Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm2 + (Nom_Rpm2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm3 + (Nom_Rpm3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", Val_LimSet)

                'Row = 3
                'Shut Down

                'Cnfg_ShtDwnHLim_Rpm
                Val_LimSet = Nom_Rpm1 + (Nom_Rpm1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                ' Same row 3 computation as case 3, completing the full refresh.
                Me.Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm2 + (Nom_Rpm2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", Val_LimSet)

                Val_LimSet = Nom_Rpm3 + (Nom_Rpm3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100
                Me.Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", Val_LimSet)


        End Select


    End Sub

    ''' <summary>
    ''' Shows the voltage-transformer multiplier, two nominal voltages, the hysteresis and the
    ''' crank-related voltage as entered, then each of the last four multiplied by
    ''' NumUpDwn_Cnfg_GnVltTrns. It takes no row index and always rewrites all nine labels.
    ''' </summary>
    Private Sub RfrshDisplydVal()

        Dim Val_Set As Decimal = 0


        ' The multiplier itself is shown with one decimal place.
        Val_Set = NumUpDwn_Cnfg_GnVltTrns.Value
        Me.Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", Val_Set)

        Val_Set = NumUpDwn_Cnfg_GnNomVlt1.Value
        Me.Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", Val_Set)

        Val_Set = NumUpDwn_Cnfg_GnNomVlt2.Value
        Me.Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", Val_Set)

        Val_Set = NumUpDwn_Cnfg_GnVltHys.Value
        ' Hysteresis and the crank value use the "{0:0}" format, so they are rounded to whole
        ' numbers, while the voltages keep one decimal.
        Me.Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", Val_Set)

        Val_Set = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Me.Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", Val_Set)

        ' Scaled value is the entered value times the multiplier. For example, 230.0 with a
        ' multiplier of 2 gives 460.0. A multiplier of 0 makes every scaled label read 0.
        Val_Set = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Me.Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", Val_Set)

        Val_Set = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Me.Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", Val_Set)

        Val_Set = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        ' The scaled hysteresis is also rounded to a whole number. For example, 5 with a
        ' multiplier of 2.5 gives 12.5, which is displayed without decimals.
        Me.Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", Val_Set)

        Val_Set = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Me.Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", Val_Set)

    End Sub

    ''' <summary>
    ''' Returns one set of nominal values read from the form. Index 0 comes from the GnNomVlt
    ''' control, index 1 from GnNomFrq and index 2 from Rpm. Slct 0, 1 and 2 pick the controls
    ''' suffixed 1, 2 and 3.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()

        ' New Decimal(2) {} allocates indices 0 through 2, each starting at 0.
        Dim SlctNomVal As Decimal() = New Decimal(2) {}


        ' A Slct outside 0 to 2 matches no case and returns three zeros. Every limit derived from
        ' that set would then also be 0.
        Select Case Slct

            Case 0

                SlctNomVal(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                SlctNomVal(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                SlctNomVal(2) = NumUpDwn_Cnfg_Rpm1.Value


            Case 1

                SlctNomVal(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                SlctNomVal(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                SlctNomVal(2) = NumUpDwn_Cnfg_Rpm2.Value

            Case 2

                SlctNomVal(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                SlctNomVal(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                SlctNomVal(2) = NumUpDwn_Cnfg_Rpm3.Value

        End Select


        ' A fresh array is built on each call, so callers can modify the result without affecting
        ' later calls.
        Return SlctNomVal

    End Function


#Region "Voltage"

    ''' <summary>
    ''' Recomputes generator-voltage limit labels for one row (0 to 3) or, with 255, for all four.
    ''' Each limit is written twice: once as computed (ValLN labels) and once multiplied by
    ''' CoefPhNTPhPh (ValLL labels). Any other RowIx updates nothing.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)

        Dim SlctNomVal1 As Decimal() = NomValSet(0)
        Dim SlctNomVal2 As Decimal() = NomValSet(1)
        Dim SlctNomVal3 As Decimal() = NomValSet(2)

        ' The nominal voltage is scaled by the GnVltTrns multiplier before the percentage is
        ' applied. This matches the scaled nominal shown by RfrshDisplydVal. For example, 230 with
        ' multiplier 1 stays 230.
        Dim Nom_Vlt1 As Decimal = SlctNomVal1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim Nom_Vlt2 As Decimal = SlctNomVal2(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim Nom_Vlt3 As Decimal = SlctNomVal3(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        Dim Val_LimSet As Decimal
        Dim Val_LimSet2 As Decimal

        ' Row meanings match EngRpmLimLblSet: 0 and 3 use the shutdown percentages, 1 and 2 the
        ' warning percentages.
        Select Case RowIx

            Case 0

                'Row = 0
                'Shut Down

                'LVltShd
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                ' The second value is derived from the first, so it already includes both the
                ' multiplier and the percentage.
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                ' For example, a nominal of 230, a multiplier of 1 and -10 percent give 230 + (230
                ' * -10) / 100 = 207.0 on the LN label, and 207.0 * CoefPhNTPhPh on the LL label.
                ' Both labels use one decimal place.
                Me.Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

            ' Row 1 applies the NumUpDwn_Cnfg_GnLVltWrn percentage. The labels suffixed 1 and 2
            ' take nominal sets 1 and 2.
            Case 1

                'Row = 1
                'Alarm


                'LVltWrn
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

            ' Row 2 applies the NumUpDwn_Cnfg_GnHVltWrn percentage. A nominal of 230 with +10
            ' percent gives 253.0.
            Case 2

                'Row = 2
                'Warning

                'HVltWrn
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)


                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

            ' Row 3 applies the NumUpDwn_Cnfg_GnHVltShd percentage to all three scaled nominals.
            Case 3

                'Row = 3
                'Shut Down


                'HVltShd
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)


                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)


            ' 255 repeats rows 0 to 3 in order with the same formulas and labels, so any change to
            ' a single-row case must also be made here.
            Case 255

                'Row = 0
                'Shut Down

                'LVltShd
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)


                'Row = 1
                'Alarm


                'LVltWrn
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                ' Row 1 of the full refresh, identical to case 1.
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)


                'Row = 2
                'Warning

                'HVltWrn
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                ' Row 2 of the full refresh, identical to case 2.
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)


                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)


                'Row = 3
                'Shut Down


                'HVltShd
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                ' Row 3 of the full refresh, identical to case 3.
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)


                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                Val_LimSet2 = Val_LimSet * CoefPhNTPhPh
                Me.Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", Val_LimSet)
                Me.Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", Val_LimSet2)


        End Select

    End Sub

#End Region

#Region "Frequency"

    ''' <summary>
    ''' Recomputes generator-frequency limit labels for one row (0 to 3) or, with 255, for all four,
    ''' using the same nominal + nominal * percent / 100 rule. No GnVltTrns or CoefPhNTPhPh scaling
    ''' is applied here.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)

        Dim SlctNomVal1 As Decimal() = NomValSet(0)
        Dim SlctNomVal2 As Decimal() = NomValSet(1)
        Dim SlctNomVal3 As Decimal() = NomValSet(2)

        ' Despite the Nom_Vlt names, these locals take index 1 of each set, which comes from the
        ' GnNomFrq controls.
        Dim Nom_Vlt1 As Decimal = SlctNomVal1(1)
        Dim Nom_Vlt2 As Decimal = SlctNomVal2(1)
        Dim Nom_Vlt3 As Decimal = SlctNomVal3(1)

        Dim Val_LimSet As Decimal

        Select Case RowIx

            Case 0

                'Row = 0
                'Shut Down

                'LFrqShd
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                ' One decimal place is shown. For example, a nominal of 50 with -5 percent gives
                ' 50 + (50 * -5) / 100 = 47.5.
                Me.Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Me.Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", Val_LimSet)


                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Me.Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", Val_LimSet)


            ' Row 1 applies the NumUpDwn_Cnfg_GnLFrqWrn percentage to the three nominal
            ' frequencies.
            Case 1

                'Row = 1
                'Alarm

                'LFrqWrn
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", Val_LimSet)


            ' Row 2 applies the NumUpDwn_Cnfg_GnHFrqWrn percentage. A nominal of 60 with +5
            ' percent gives 63.0.
            Case 2

                'Row = 2
                'Warning

                'HFrqWrn
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", Val_LimSet)


            ' Row 3 applies the NumUpDwn_Cnfg_GnHFrqShd percentage to the three nominal
            ' frequencies.
            Case 3

                'Row = 3
                'Shut Down

                'HFrqShd
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Me.Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Me.Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Me.Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", Val_LimSet)


            ' 255 recomputes rows 0 to 3 in order, repeating the single-row formulas and label
            ' assignments.
            Case 255

                'Row = 0
                'Shut Down

                'LFrqShd
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Me.Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Me.Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Me.Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", Val_LimSet)


                'Row = 1
                'Alarm


                'LFrqWrn
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", Val_LimSet)


                'Row = 2
                'Warning

                'HFrqWrn
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Me.Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", Val_LimSet)

                'Row = 3
                'Shut Down


                'HFrqShd
                Val_LimSet = Nom_Vlt1 + (Nom_Vlt1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                ' Last step of the full refresh: row 3, identical to case 3.
                Me.Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt2 + (Nom_Vlt2 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Me.Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", Val_LimSet)

                Val_LimSet = Nom_Vlt3 + (Nom_Vlt3 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Me.Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", Val_LimSet)

        End Select

    End Sub


#End Region

End Class
End Namespace
