' Computes the absolute limit values shown beside percentage settings on a configuration form, for
' generator voltage, generator frequency and mains voltage, and writes them into labels with one
' decimal place. Each method calls NomValSet with 0, 1 and 2 to get three nominal arrays, then
' works out one result per array for the row picked by RowIx. RowIx 255 refreshes every row that
' method handles, and any other unmatched value changes no label. The voltage methods scale
' element 0 by NumUpDwn_Cnfg_GnVltTrns and fill an LN and an LL label. The frequency method uses
' element 1 unscaled and fills one label per array.
Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the three nominal arrays feeds its own label set: array 0 goes to labels without a
    ''' digit, array 1 to labels with a 1 and array 2 to labels with a 2. RowIx 0 to 3 selects the
    ''' low shutdown, low warning, high warning or high shutdown row. The result is nominal times
    ''' the scaling control, offset by the row's percentage. The LN label shows that value, and the
    ''' LL label shows it multiplied by CoefPhNTPhPh.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)

        ' NomValSet is called even when RowIx matches no case, and every array it returns needs at
        ' least one element, because element 0 is read unconditionally.
        Dim NomVal0() As Decimal = NomValSet(0)
        Dim NomVal1 As Decimal() = NomValSet(1)
        Dim NomVal2 As Decimal() = NomValSet(2)

        Dim ValAct As Decimal
        ' The three scaled nominals are computed once, before the Select, so every branch shares
        ' them. All three use the same NumUpDwn_Cnfg_GnVltTrns value.
        ValAct = NomVal0(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim ValAct1 As Decimal
        ValAct1 = NomVal1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim ValAct2 As Decimal
        ValAct2 = NomVal2(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        Dim ValPrimOUT As Decimal
        Dim ValOUT As Decimal

        ' Cases 0 to 3 each refresh one row for all three arrays. Values such as 4 or -1 fall
        ' through silently and leave every label unchanged.
        Select Case RowIx
        Case 0
            ' The percentage is added, so its sign sets the direction. For example, a scaled
            ' nominal of 230 with a setting of -10 gives 230 + 230 * -10 / 100 = 207, shown as
            ' "207.0". A setting of 0 reproduces the nominal.
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
            ' ValOUT is taken from the unrounded ValPrimOUT, and each label is rounded separately
            ' by the format string. The LL text can therefore differ in its last digit from the
            ' rounded LN text times the coefficient.
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltShd_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltShd_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ' ValPrimOUT and ValOUT are reused for each array, so each pair of labels must be
            ' written before the next assignment overwrites the values.
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltShd1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltShd1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltShd2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltShd2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))

        ' This row has the same arithmetic as row 0, but the percentage comes from the low-warning
        ' control and the results go to the GnLVltWrn labels.
        Case 1
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltWrn_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltWrn_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltWrn1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltWrn1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltWrn2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltWrn2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))

        ' This row reads NumUpDwn_Cnfg_GnHVltWrn. The formula still adds the percentage, so a
        ' positive setting gives a value above the scaled nominal.
        Case 2
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltWrn_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltWrn_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltWrn1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltWrn1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltWrn2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltWrn2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))

        ' Row 3 is the last single row and uses the GnHVltShd control and labels.
        Case 3
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltShd_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltShd_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltShd1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltShd1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltShd2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltShd2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))

        ' Code 255 repeats the bodies of cases 0, 1, 2 and 3 in that order, so all twelve label
        ' pairs are refreshed. Any change to a single-row formula or label must also be made in
        ' the matching block here, or the two paths will show different results.
        Case 255
            'Ln - Shutdown
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltShd_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltShd_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltShd1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltShd1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltShd2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltShd2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            'Ln - Warning
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltWrn_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltWrn_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltWrn1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltWrn1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnLVltWrn2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnLVltWrn2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            'Hn - Warning
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltWrn_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltWrn_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltWrn1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltWrn1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltWrn2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltWrn2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            'Hn - Shutdown
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltShd_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltShd_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltShd1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltShd1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_GnHVltShd2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_GnHVltShd2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))

        End Select
    End Sub

    ''' <summary>
    ''' Frequency limits use element 1 of each nominal array, so every array from NomValSet needs at
    ''' least two elements. The values are not scaled by NumUpDwn_Cnfg_GnVltTrns and not multiplied
    ''' by CoefPhNTPhPh, and each array gets one label: _Val for array 0, _Val1 for array 1 and
    ''' _Val2 for array 2. RowIx 0 to 3 selects low shutdown, low warning, high warning or high
    ''' shutdown, and 255 selects all four.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)

        Dim NomVal0() As Decimal = NomValSet(0)
        Dim NomVal1 As Decimal() = NomValSet(1)
        Dim NomVal2 As Decimal() = NomValSet(2)

        Dim FrqActSys As Decimal
        ' These three locals hold the unscaled element 1 of arrays 0, 1 and 2. Each feeds exactly
        ' one label per row.
        FrqActSys = NomVal0(1)
        Dim FrqActGen As Decimal
        FrqActGen = NomVal1(1)
        Dim FrqActPh As Decimal
        FrqActPh = NomVal2(1)

        Dim ValOUT As Decimal

        Select Case RowIx
        ' For example, a nominal of 50 with a setting of -5 gives 50 + 50 * -5 / 100 = 47.5, shown
        ' as "47.5". A setting of 4 gives 52.0.
        Case 0
            ValOUT = FrqActSys + (FrqActSys * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
            Lbl_Cnfg_GnLFrqShd_Val.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActGen + (FrqActGen * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
            Lbl_Cnfg_GnLFrqShd_Val1.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActPh + (FrqActPh * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
            Lbl_Cnfg_GnLFrqShd_Val2.Text = [String].Format("{0:0.0}", (ValOUT))

        ' This row has the same formula as row 0, but takes its percentage from
        ' NumUpDwn_Cnfg_GnLFrqWrn and writes to the GnLFrqWrn labels.
        Case 1
            ValOUT = FrqActSys + (FrqActSys * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
            Lbl_Cnfg_GnLFrqWrn_Val.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActGen + (FrqActGen * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
            Lbl_Cnfg_GnLFrqWrn_Val1.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActPh + (FrqActPh * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
            Lbl_Cnfg_GnLFrqWrn_Val2.Text = [String].Format("{0:0.0}", (ValOUT))

        ' The high rows also add the percentage. Positive settings raise the shown value, and
        ' negative ones lower it.
        Case 2
            ValOUT = FrqActSys + (FrqActSys * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
            Lbl_Cnfg_GnHFrqWrn_Val.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActGen + (FrqActGen * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
            Lbl_Cnfg_GnHFrqWrn_Val1.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActPh + (FrqActPh * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
            Lbl_Cnfg_GnHFrqWrn_Val2.Text = [String].Format("{0:0.0}", (ValOUT))

        ' This row uses the GnHFrqShd control and labels.
        Case 3
            ValOUT = FrqActSys + (FrqActSys * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
            Lbl_Cnfg_GnHFrqShd_Val.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActGen + (FrqActGen * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
            Lbl_Cnfg_GnHFrqShd_Val1.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActPh + (FrqActPh * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
            Lbl_Cnfg_GnHFrqShd_Val2.Text = [String].Format("{0:0.0}", (ValOUT))

        ' Code 255 runs rows 0 to 3 in sequence and refreshes all twelve frequency labels. It
        ' duplicates the single-row code, so any edit to one must be made in both places.
        Case 255
            'LF - Shutdown
            ValOUT = FrqActSys + (FrqActSys * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
            Lbl_Cnfg_GnLFrqShd_Val.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActGen + (FrqActGen * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
            Lbl_Cnfg_GnLFrqShd_Val1.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActPh + (FrqActPh * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
            Lbl_Cnfg_GnLFrqShd_Val2.Text = [String].Format("{0:0.0}", (ValOUT))

            'LF - Warning
            ValOUT = FrqActSys + (FrqActSys * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
            Lbl_Cnfg_GnLFrqWrn_Val.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActGen + (FrqActGen * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
            Lbl_Cnfg_GnLFrqWrn_Val1.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActPh + (FrqActPh * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
            Lbl_Cnfg_GnLFrqWrn_Val2.Text = [String].Format("{0:0.0}", (ValOUT))
            'Hf - Warning
            ValOUT = FrqActSys + (FrqActSys * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
            Lbl_Cnfg_GnHFrqWrn_Val.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActGen + (FrqActGen * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
            Lbl_Cnfg_GnHFrqWrn_Val1.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActPh + (FrqActPh * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
            Lbl_Cnfg_GnHFrqWrn_Val2.Text = [String].Format("{0:0.0}", (ValOUT))
            'Hf - Shutdown
            ValOUT = FrqActSys + (FrqActSys * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
            Lbl_Cnfg_GnHFrqShd_Val.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActGen + (FrqActGen * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
            Lbl_Cnfg_GnHFrqShd_Val1.Text = [String].Format("{0:0.0}", (ValOUT))
            ValOUT = FrqActPh + (FrqActPh * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
            Lbl_Cnfg_GnHFrqShd_Val2.Text = [String].Format("{0:0.0}", (ValOUT))

        End Select
    End Sub

    ''' <summary>
    ''' This method is laid out like the generator voltage method and scales with the same
    ''' NumUpDwn_Cnfg_GnVltTrns control, but it reads the mains percentage controls. RowIx 0 is the
    ''' low limit, 1 the high limit and 2 the drop row. 255 refreshes those three rows, and there is
    ''' no row 3.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        Dim NomVal0() As Decimal = NomValSet(0)
        Dim NomVal1 As Decimal() = NomValSet(1)
        Dim NomVal2 As Decimal() = NomValSet(2)

        Dim ValAct As Decimal
        ' The scaled nominals are identical to those in GensVoltLimLblSet, because both use
        ' element 0 and the same scaling control.
        ValAct = NomVal0(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim ValAct1 As Decimal
        ValAct1 = NomVal1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim ValAct2 As Decimal
        ValAct2 = NomVal2(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        Dim ValPrimOUT As Decimal
        Dim ValOUT As Decimal

        Select Case RowIx
        ' The low limit adds NumUpDwn_Cnfg_MnLVltLim as a signed percentage of the scaled nominal.
        Case 0
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnLVltLim_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnLVltLim_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnLVltLim1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnLVltLim1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnLVltLim2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnLVltLim2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))

        Case 1
            ' The high limit has the same form with NumUpDwn_Cnfg_MnHVltLim.
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnHVltLim_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnHVltLim_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnHVltLim1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnHVltLim1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnHVltLim2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnHVltLim2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))

        ' The drop row is derived from the low limit, not from the nominal. The low-limit
        ' percentage is applied first, then the drop percentage is subtracted from that result.
        ' The drop labels therefore depend on both MnLVltLim and MnVltDrp, and they go stale if
        ' only row 0 is refreshed after MnLVltLim changes.
        Case 2
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ' The drop percentage is subtracted, unlike every other setting here, so a positive
            ' drop lowers the value. For example, 230 with a low limit of -10 gives 207, and a
            ' drop of 10 then gives 207 - 20.7 = 186.3.
            ValPrimOUT = ValPrimOUT - (ValPrimOUT * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnVltDrp_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnVltDrp_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            'Drop - LN
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValPrimOUT = ValPrimOUT - (ValPrimOUT * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnVltDrp1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnVltDrp1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            'Drop - LN
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValPrimOUT = ValPrimOUT - (ValPrimOUT * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnVltDrp2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnVltDrp2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))

        ' Code 255 refreshes the low, high and drop rows in that order, duplicating cases 0, 1 and
        ' 2. Changes to the single-row formulas must be mirrored in this block.
        Case 255
            'Ln - SD
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnLVltLim_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnLVltLim_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnLVltLim1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnLVltLim1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnLVltLim2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnLVltLim2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            'Hn - SD
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnHVltLim_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnHVltLim_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnHVltLim1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnHVltLim1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnHVltLim2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnHVltLim2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            'Drop - LN
            ValPrimOUT = ValAct + (ValAct * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValPrimOUT = ValPrimOUT - (ValPrimOUT * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnVltDrp_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnVltDrp_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            'Drop - LN
            ValPrimOUT = ValAct1 + (ValAct1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValPrimOUT = ValPrimOUT - (ValPrimOUT * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnVltDrp1_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnVltDrp1_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))
            'Drop - LN
            ValPrimOUT = ValAct2 + (ValAct2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
            ValPrimOUT = ValPrimOUT - (ValPrimOUT * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
            ValOUT = ValPrimOUT * CoefPhNTPhPh
            Lbl_Cnfg_MnVltDrp2_ValLN.Text = [String].Format("{0:0.0}", (ValPrimOUT))
            Lbl_Cnfg_MnVltDrp2_ValLL.Text = [String].Format("{0:0.0}", (ValOUT))

        End Select

    End Sub


End Class
End Namespace
