' Computes and shows the voltage and frequency limit values on the configuration screen, one label
' set per limit row and per nominal column. Each method reads three nominal arrays from
' NomValSet(0..2), one per label column, then applies a percentage from an up/down control to each
' nominal. Voltage limits are written twice, as the line-to-neutral result and that result scaled
' by CoefPhNTPhPh, while frequency limits get a single value. RowIx picks which row of labels to
' refresh, and 255 refreshes every row of that group. The methods share no state beyond the form's
' controls and read the current control values on each call.
Option Strict Off
Option Explicit On

Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes the generator voltage limit labels for one row (0..3) or for all rows (255),
    ''' across three columns. A row's LN value is the scaled nominal shifted by that row's
    ''' percentage, and its LL value is the LN value times CoefPhNTPhPh. Any RowIx outside 0, 1, 2,
    ''' 3 and 255 matches no Case, so no label changes.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        ' Each array comes from NomValSet for one column: element 0 is used as the voltage nominal
        ' here, and element 1 as the frequency nominal in GensFrqLimLblSet.
        Dim NomVal0() As Decimal
        Dim NomVal1() As Decimal
        Dim NomVal2() As Decimal
        ' Scaled nominal voltage for columns 0, 1 and 2. Each label suffix (none, 1, 2) matches
        ' these in order.
        Dim Vlt0 As Decimal
        Dim Vlt1 As Decimal
        Dim Vlt2 As Decimal
        ' Reused by every block. Each block sets LimValLN first and then derives LimValLL from it,
        ' so the two assignments must stay in that order.
        Dim LimValLL As Decimal
        Dim LimValLN As Decimal

        'Set NomNominal voltage constant
        NomVal0 = NomValSet(0)
        ' NomValSet is called with 0, 1 and 2 on every call, even when only one row is refreshed,
        ' so the labels always reflect its current results.
        NomVal1 = NomValSet(1)
        NomVal2 = NomValSet(2)
        ' The nominal is multiplied by the NumUpDwn_Cnfg_GnVltTrns value before any percentage is
        ' applied. For example, a nominal of 230 with a multiplier of 1 gives Vlt0 = 230, and a
        ' multiplier of 2 gives 460.
        Vlt0 = NomVal0(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Vlt1 = NomVal1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Vlt2 = NomVal2(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        ' Each Case value names the row being refreshed. 255 runs all four row blocks, so the four
        ' single-row blocks and their copies under 255 must be kept identical when either is
        ' changed.
        Select Case RowIx
            Case 0  'L-Shed
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                ' The percentage is added, so a negative value gives a limit below nominal. With
                ' Vlt0 = 230 and -15, LimValLN = 230 + (-34.5) = 195.5. CDec converts the product
                ' with CoefPhNTPhPh back to Decimal, because Option Strict Off allows mixed-type
                ' arithmetic here.
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                ' The "0.0" format rounds to one decimal place using the current culture's decimal
                ' separator. For example, 195.5 is shown as 195.5 and 207.04 as 207.0.
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                ' Column 1 uses the same row percentage applied to its own nominal, so columns
                ' differ only through NomValSet results.
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
            Case 1  'L-Warn
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                ' The warning row uses the same formula as the shed row with its own percentage
                ' control. Nothing here orders the rows, so the code does not check that a warn
                ' limit lies between nominal and the shed limit.
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
            Case 2  'H-Warn
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                ' High rows use the identical add-percentage formula. With Vlt0 = 230 and +10,
                ' LimValLN = 253.0, so the direction above nominal comes only from the sign of the
                ' control value.
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
            Case 3  'H-Shed
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                ' The high shed row feeds the Lbl_Cnfg_GnHVltShd labels. As in every row, the
                ' column 0 labels carry no digit suffix.
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
            ' Recomputes the L-Shed, L-Warn, H-Warn and H-Shed rows in that order. Each block
            ' writes its own labels, so their order does not change the results.
            Case 255    'Adjust All
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                ' Same L-Warn computation as Case 1, repeated so that a full refresh needs one
                ' call.
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                ' Same H-Warn computation as Case 2.
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                ' Same H-Shed computation as Case 3, and the last block of the full refresh.
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
        End Select

    End Sub

    ''' <summary>
    ''' Refreshes the generator frequency limit labels for one row (0..3) or all rows (255). Each
    ''' label is the column's nominal frequency shifted by the row percentage. Unlike the voltage
    ''' methods, it produces one value per column with no phase conversion, and it ignores any other
    ''' RowIx.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        Dim NomVal0() As Decimal
        Dim NomVal1() As Decimal
        Dim NomVal2() As Decimal
        ' Nominal frequency for columns 0, 1 and 2, taken from element 1 of each NomValSet array.
        Dim Frq0 As Decimal
        Dim Frq1 As Decimal
        Dim Frq2 As Decimal
        Dim LimVal As Decimal

        'Set NomNominal frq constant
        NomVal0 = NomValSet(0)
        NomVal1 = NomValSet(1)
        NomVal2 = NomValSet(2)
        ' No multiplier is applied to frequency, so NumUpDwn_Cnfg_GnVltTrns affects only voltage
        ' labels. For example, with a nominal of 50 and a row value of -5, LimVal = 50 - 2.5 =
        ' 47.5.
        Frq0 = NomVal0(1)
        Frq1 = NomVal1(1)
        Frq2 = NomVal2(1)

        ' RowIx has the same meaning as in GensVoltLimLblSet, so one row index can drive both
        ' methods for the same table row.
        Select Case RowIx
            Case 0  'L-Shed
                'Set Limit val labels
                LimVal = Frq0 + ((Frq0 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                ' Column 0 writes to the label without a suffix, and columns 1 and 2 write to
                ' _Val1 and _Val2.
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq1 + ((Frq1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq2 + ((Frq2 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", LimVal)
            Case 1  'L-Warn
                'Set Limit val labels
                LimVal = Frq0 + ((Frq0 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq1 + ((Frq1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq2 + ((Frq2 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", LimVal)
            Case 2  'H-Warn
                'Set Limit val labels
                LimVal = Frq0 + ((Frq0 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                ' A positive high-warn value lifts the limit above nominal. For example, 50 with
                ' +4 gives 52.0.
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq1 + ((Frq1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq2 + ((Frq2 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", LimVal)
            Case 3  'H-Shed
                'Set Limit val labels
                LimVal = Frq0 + ((Frq0 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                ' The high shed frequency uses the same formula with NumUpDwn_Cnfg_GnHFrqShd.
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq1 + ((Frq1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq2 + ((Frq2 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", LimVal)
            ' Repeats the four frequency blocks for a full refresh, and must be kept in step with
            ' Cases 0 to 3.
            Case 255    'Adjust All
                'Set Limit val labels
                LimVal = Frq0 + ((Frq0 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq1 + ((Frq1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq2 + ((Frq2 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", LimVal)
                'Set Limit val labels
                LimVal = Frq0 + ((Frq0 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq1 + ((Frq1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq2 + ((Frq2 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", LimVal)
                'Set Limit val labels
                LimVal = Frq0 + ((Frq0 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq1 + ((Frq1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq2 + ((Frq2 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", LimVal)
                'Set Limit val labels
                LimVal = Frq0 + ((Frq0 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq1 + ((Frq1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", LimVal)
                LimVal = Frq2 + ((Frq2 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", LimVal)
        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the mains voltage limit labels: low limit (0), high limit (1), voltage drop (2) or
    ''' all three (255). It uses the same nominal arrays and multiplier as the generator voltage
    ''' method, with LN and LL labels per column. The drop row is derived from the low limit rather
    ''' than from nominal.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        Dim NomVal0() As Decimal
        Dim NomVal1() As Decimal
        Dim NomVal2() As Decimal
        Dim Vlt0 As Decimal
        Dim Vlt1 As Decimal
        Dim Vlt2 As Decimal
        Dim LimValLL As Decimal
        Dim LimValLN As Decimal

        'Set NomNominal voltage constant
        NomVal0 = NomValSet(0)
        NomVal1 = NomValSet(1)
        NomVal2 = NomValSet(2)
        ' Mains limits are scaled by the same NumUpDwn_Cnfg_GnVltTrns value as the generator
        ' limits, so a change to that control affects both sets of labels when each method is
        ' called again.
        Vlt0 = NomVal0(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Vlt1 = NomVal1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Vlt2 = NomVal2(0) * NumUpDwn_Cnfg_GnVltTrns.Value


        ' This group has three rows and no shed rows, so RowIx 3 matches no Case here and changes
        ' nothing.
        Select Case RowIx
            Case 0  'L-Warn
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                ' With Vlt0 = 230 and NumUpDwn_Cnfg_MnLVltLim at -10, LimValLN = 207.0. The LL
                ' label shows 207.0 times CoefPhNTPhPh.
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
            Case 1  'H-Warn
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                ' The high mains limit uses the NumUpDwn_Cnfg_MnHVltLim percentage with the same
                ' add-to-nominal formula.
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
            ' The drop row starts from the low limit and then removes a further percentage of that
            ' result, so the two percentages compound rather than add.
            Case 2  'Voltage Drop (L-Warn)
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ' Example: Vlt0 = 230 with a low limit of -10 gives 207. A drop of 10 then gives
                ' 207 - 20.7 = 186.3, not the 184 that subtracting 20 percent of nominal would
                ' give.
                LimValLN = LimValLN - ((LimValLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                ' LL is derived only after both steps, so it reflects the compounded LN value.
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimValLN = LimValLN - ((LimValLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimValLN = LimValLN - ((LimValLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
            ' Refreshes the low, high and drop rows in that order. The drop labels depend on both
            ' MnLVltLim and MnVltDrp, but Case 0 leaves them untouched, so they update only
            ' through RowIx 2 or 255.
            Case 255    'Adjust All
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                'Set Limit val labels
                LimValLN = Vlt0 + ((Vlt0 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ' Same two-step computation as Case 2. The drop percentage applies to the
                ' already-shifted low limit of each column.
                LimValLN = LimValLN - ((LimValLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt1 + ((Vlt1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                LimValLN = LimValLN - ((LimValLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", LimValLL)
                LimValLN = Vlt2 + ((Vlt2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ' The last column repeats the compounding with its own nominal. After this block,
                ' every mains label in all three columns reflects the current control values.
                LimValLN = LimValLN - ((LimValLN * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                LimValLL = CDec(LimValLN * CoefPhNTPhPh)
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", LimValLN)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", LimValLL)
        End Select
    End Sub

End Class
End Namespace
