' Converts the configuration form's numeric inputs into derived values and shows them in read-only
' labels. NomValSet packs the nominal voltage, frequency and rpm of one of three sets into a
' three-element array. The engine-rpm, generator-voltage and generator-frequency label routines
' each fetch all three sets and offset the nominal by a percentage from a limit control, writing
' one label per set. RfrshDisplydVal shows primary values beside their products with the
' transformation factor. No state is kept beyond the controls and labels, so every call recomputes
' from current control values and the calls can run in any order.
Imports DK_MultiControls
Imports System.Xml.Serialization
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the rpm limit labels for one limit row, or for all four rows when RowIx is 255. Each
    ''' label gets nominal + nominal × percent / 100, so a negative control value gives a result
    ''' below nominal. For example, nominal 1500 with -10 gives 1500 + (-150) = 1350, shown as
    ''' "1350"; with +8 it gives 1620.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)
        Dim Rpms() As Decimal
        Dim Rpms1() As Decimal
        Dim Rpms2() As Decimal
        ' All three sets are fetched on every call, even though a single row still writes one
        ' label per set. Each call to NomValSet returns its own array, so the three results do not
        ' overwrite each other.
        Rpms = NomValSet(0)
        Rpms1 = NomValSet(1)
        Rpms2 = NomValSet(2)
        ' Element 2 of a NomValSet array is the value read from the NumUpDwn_Cnfg_RpmN control for
        ' that set; elements 0 and 1 are not used in this routine.
        Dim Rpm As Decimal = Rpms(2)
        Dim Rpm1 As Decimal = Rpms1(2)
        Dim Rpm2 As Decimal = Rpms2(2)
        Dim SetVal As Decimal
        ' RowIx values other than 0 to 3 and 255 match no case, so no label changes and no error
        ' is raised.
        Select Case RowIx
            Case 0 'SrvcSetBool(4)
                ' The arithmetic is all Decimal, so the percentage is applied without binary
                ' floating-point error; rounding happens only in the String.Format call that
                ' follows.
                SetVal = Rpm + ((Rpm * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                ' "{0:0}" rounds to a whole number with no decimals, so a computed 1357.5 appears
                ' as "1358" and small percentage changes may not alter the label.
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm1 + ((Rpm1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm2 + ((Rpm2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", SetVal)
            Case 1 'SrvcSetBool(3)
                SetVal = Rpm + ((Rpm * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm1 + ((Rpm1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm2 + ((Rpm2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", SetVal)
            Case 2 'SrvcSetBool(2)
                SetVal = Rpm + ((Rpm * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm1 + ((Rpm1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm2 + ((Rpm2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", SetVal)
            Case 3 'SrvcSetBool(1)
                SetVal = Rpm + ((Rpm * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm1 + ((Rpm1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm2 + ((Rpm2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", SetVal)
            ' 255 repeats the four single-row branches in order 0, 1, 2, 3 with the same controls
            ' and labels. Any change to a formula or label name above has to be repeated here, or
            ' the two paths will show different values.
            Case 255
                SetVal = Rpm + ((Rpm * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm1 + ((Rpm1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm2 + ((Rpm2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm + ((Rpm * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm1 + ((Rpm1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm2 + ((Rpm2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm + ((Rpm * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm1 + ((Rpm1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm2 + ((Rpm2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm + ((Rpm * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm1 + ((Rpm1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", SetVal)
                SetVal = Rpm2 + ((Rpm2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value) / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", SetVal)
        End Select
    End Sub
    ''' <summary>
    ''' Refreshes the labels that show primary values and their products with the transformation
    ''' factor. Voltages use one decimal, while the hysteresis and cranking values are shown as
    ''' whole numbers. No value is cached, so calling it twice in a row gives the same text.
    ''' </summary>
    Private Sub RfrshDisplydVal()
        ' A single Val variable is reused for every label; each assignment fully replaces it
        ' before it is formatted.
        Dim Val As Decimal = 0

        Val = NumUpDwn_Cnfg_GnVltTrns.Value
        ' The factor itself is shown with one decimal, so a factor of 1.25 would be displayed as
        ' "1.3" while the full value is still used in the products below.
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", Val)

        'Primary
        Val = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", Val)

        Val = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", Val)

        ' Hysteresis and cranking values are formatted with "{0:0}", so any fractional part in the
        ' control is rounded away in the label but not in the control.
        Val = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", Val)

        Val = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", Val)

        'Comparing betwn primary and display value

        Val = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        ' Val is the primary nominal voltage times the transformation factor; for example, 230 × 2
        ' is shown as "460.0". The same scaling is applied in GensVoltLimLblSet, so these labels
        ' match that routine's base values.
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", Val)

        Val = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", Val)

        Val = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        ' The hysteresis product is rounded to a whole number here as well; 3 × 1.5 = 4.5 is shown
        ' as "5".
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", Val)

        Val = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", Val)

    End Sub

    ''' <summary>
    ''' Returns a new three-element array for set Slct: element 0 is nominal voltage, 1 is nominal
    ''' frequency and 2 is rpm, read from the controls suffixed 1, 2 or 3 for Slct 0, 1 or 2.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()
        ' NomVal is the return value. Dim with upper bound 2 gives it three
        ' zeroed elements. Without this line the function would return Nothing, and the callers'
        ' indexing would throw.
        Dim NomVal(2) As Decimal

        ' A Slct outside 0 to 2 matches no case, so the zeroed array is returned and every limit
        ' derived from it becomes 0.
        Select Case Slct
            Case 0
                NomVal(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                NomVal(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                NomVal(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                NomVal(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                NomVal(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                NomVal(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                NomVal(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                NomVal(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                NomVal(2) = NumUpDwn_Cnfg_Rpm3.Value

        End Select
        ' Because the array is created locally, callers may keep or change the returned array
        ' without affecting later calls.
        Return NomVal
    End Function

    ''' <summary>
    ''' Fills the generator voltage limit labels for one row, or for all four when RowIx is 255.
    ''' Each set's nominal voltage is first multiplied by the transformation factor and then offset
    ''' by the row's percentage. For each set, one label gets that value and a second gets it
    ''' multiplied by CoefPhNTPhPh. For example, nominal 230 with factor 1 and +10 gives 253.0 in
    ''' the first label.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        Dim Vlt() As Decimal
        Dim Vlt1() As Decimal
        Dim Vlt2() As Decimal
        Vlt = NomValSet(0)
        Vlt1 = NomValSet(1)
        Vlt2 = NomValSet(2)
        ' Scaling before or after the percentage gives the same result, because both steps are
        ' multiplications. Doing it here means every label shows the transformed value, not the
        ' primary one.
        Dim Volt As Decimal = Vlt(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim Volt1 As Decimal = Vlt1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim Volt2 As Decimal = Vlt2(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        ' SetValP holds the second label's value and is always derived from the SetVal just
        ' computed, so the two labels of a pair describe the same limit.
        Dim SetVal As Decimal
        Dim SetValP As Decimal
        ' The RowIx convention matches EngRpmLimLblSet: 0 to 3 select one row, 255 selects all
        ' rows, and any other value leaves the labels unchanged.
        Select Case RowIx
            Case 0 'SrvcSetBool(4)
                SetVal = Volt + ((Volt * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                ' CoefPhNTPhPh is applied after rounding has been avoided; both values are rounded
                ' to one decimal only when formatted, so the second label is not built from an
                ' already rounded number.
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt1 + ((Volt1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt2 + ((Volt2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", SetValP)
            Case 1 'SrvcSetBool(3)
                SetVal = Volt + ((Volt * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt1 + ((Volt1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt2 + ((Volt2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", SetValP)
            Case 2 'SrvcSetBool(2)
                SetVal = Volt + ((Volt * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt1 + ((Volt1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt2 + ((Volt2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", SetValP)
            Case 3  'SrvcSetBool(1)
                SetVal = Volt + ((Volt * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt1 + ((Volt1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt2 + ((Volt2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", SetValP)
            ' 255 repeats rows 0 to 3 in the same order and with the same controls. A change to
            ' one row's formula or labels must be copied here too.
            Case 255
                SetVal = Volt + ((Volt * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt1 + ((Volt1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt2 + ((Volt2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt + ((Volt * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt1 + ((Volt1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt2 + ((Volt2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt + ((Volt * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt1 + ((Volt1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt2 + ((Volt2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt + ((Volt * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt1 + ((Volt1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", SetValP)
                SetVal = Volt2 + ((Volt2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                SetValP = SetVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", SetVal)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", SetValP)
        End Select
    End Sub
    ''' <summary>
    ''' Fills the generator frequency limit labels from element 1 of each set, without the
    ''' transformation factor. Each set gets one label with one decimal. For example, a nominal 50
    ''' with -5 gives 50 + (-2.5) = 47.5, and with +4 gives 52.0.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        Dim Frq() As Decimal
        Dim Frq1() As Decimal
        Dim Frq2() As Decimal
        Frq = NomValSet(0)
        Frq1 = NomValSet(1)
        Frq2 = NomValSet(2)
        Dim Hz As Decimal = Frq(1)
        Dim Hz1 As Decimal = Frq1(1)
        Dim Hz2 As Decimal = Frq2(1)
        Dim SetVal As Decimal
        ' RowIx uses the same convention as the rpm and voltage routines, so one caller can pass
        ' the same row index to all three.
        Select Case RowIx
            Case 0 'SrvcSetBool(4)
                ' The result keeps one decimal with "{0:0.0}", so a computed 47.25 is shown as
                ' "47.3".
                SetVal = Hz + ((Hz * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz1 + ((Hz1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz2 + ((Hz2 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", SetVal)
            Case 1 'SrvcSetBool(3)
                SetVal = Hz + ((Hz * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz1 + ((Hz1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz2 + ((Hz2 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", SetVal)
            Case 2 'SrvcSetBool(2)
                SetVal = Hz + ((Hz * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz1 + ((Hz1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz2 + ((Hz2 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", SetVal)
            Case 3 'SrvcSetBool(1)
                SetVal = Hz + ((Hz * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz1 + ((Hz1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz2 + ((Hz2 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", SetVal)
            ' 255 refreshes all four frequency rows in order, with the same formulas as the
            ' single-row branches above; both places have to be kept in step.
            Case 255
                SetVal = Hz + ((Hz * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz1 + ((Hz1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz2 + ((Hz2 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz + ((Hz * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz1 + ((Hz1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz2 + ((Hz2 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz + ((Hz * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz1 + ((Hz1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz2 + ((Hz2 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz + ((Hz * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz1 + ((Hz1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", SetVal)
                SetVal = Hz2 + ((Hz2 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", SetVal)
        End Select
    End Sub


End Class
End Namespace
