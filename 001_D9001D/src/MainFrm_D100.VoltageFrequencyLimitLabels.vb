' Recomputes the read-only limit labels on a configuration screen from nominal values and the
' percentage offsets held in numeric up-down controls. Each method takes a row index that picks
' one limit row to refresh, or 255 to refresh every row it handles; any other value changes
' nothing. NomValSet(0), NomValSet(1) and NomValSet(2) each yield a Decimal array: element 0 is
' the base for the voltage labels and element 1 the base for the frequency labels, and set 0, 1
' and 2 feed the unsuffixed labels, the labels marked 1 and the labels marked 2. Each limit is the
' base plus a signed percentage of it, rounded to one decimal for display, and voltage rows also
' fill an LL label equal to the LN figure times CoefPhNTPhPh. The methods only read controls and
' write label text, so they can be called in any order, but a label stays stale until its own row
' (or 255) is refreshed.
Imports System
Imports System.IO.Ports
Imports System.Math

Imports System.Drawing.Printing

Imports System.Drawing

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form

#Region "User Method"
    ''' <summary>
    ''' Fills the LN and LL labels of the four generator voltage rows (0 to 3) for all three nominal
    ''' sets; RowIx 255 runs all four rows, in the same order as cases 0 to 3.
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        Dim GensNomVlt(2) As Decimal
        Dim GensNomVlt1(2) As Decimal
        Dim GensNomVlt2(2) As Decimal

        ' The arrays declared just above are replaced here by the arrays from NomValSet; only
        ' element 0 of each is read below.
        GensNomVlt = NomValSet(0)
        GensNomVlt1 = NomValSet(1)
        GensNomVlt2 = NomValSet(2)

        Dim LimLN, LimLn1, LimLn2, LimLL, TmpVal As Decimal

        ' The base LN value is the nominal voltage times the NumUpDwn_Cnfg_GnVltTrns value, for
        ' example 230 with a factor of 1 gives 230 and with a factor of 2 gives 460. All four rows
        ' and all three sets share this scaling, so changing the factor requires refreshing every
        ' row (RowIx 255) to keep the labels consistent.
        LimLN = GensNomVlt(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        LimLn1 = GensNomVlt1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        LimLn2 = GensNomVlt2(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        ' Only 0, 1, 2, 3 and 255 are handled; any other RowIx leaves every label as it was.
        Select Case RowIx
            Case 0
                ' The limit is base × (1 + p/100), worked in Decimal, so nothing is lost to binary
                ' rounding before display. With base 230: p = -10 gives 230 + (-23) = 207, shown
                ' as "207.0"; p = 15 gives 264.5. The percentage is always added, so a limit falls
                ' below the base only when the control holds a negative number.
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ' The LL label is derived from the already-offset LN value rather than from the
                ' base, so the percentage applies identically to both labels.
                LimLL = TmpVal * CoefPhNTPhPh
                ' The "{0:0.0}" format rounds to one decimal place and uses the current culture's
                ' decimal separator.
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", LimLL)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", LimLL)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", LimLL)

            Case 1
                ' Same formula as row 0, with the percentage taken from NumUpDwn_Cnfg_GnLVltWrn.
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", LimLL)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", LimLL)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", LimLL)

            Case 2
                ' Same formula, with the percentage taken from NumUpDwn_Cnfg_GnHVltWrn; with base
                ' 230 and p = 10 the LN label shows "253.0".
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", LimLL)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", LimLL)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", LimLL)

            Case 3
                ' Same formula, with the percentage taken from NumUpDwn_Cnfg_GnHVltShd.
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", LimLL)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", LimLL)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", LimLL)

            ' This branch repeats the statements of cases 0 to 3 instead of calling them, so any
            ' change to a row's formula or labels must be made in both places.
            Case 255
                'Gens
                'LO LO L
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                ' LimLL is reused for each row; each row writes its label before the next row
                ' overwrites the variable.
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnLVltShd.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", LimLL)
                'LO L
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnLVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", LimLL)
                'H H H
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnHVltWrn.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", LimLL)

                'H H H H
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnHVltShd.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", LimLL)

        End Select

    End Sub
    ''' <summary>
    ''' Fills the single label of each of the four generator frequency rows for the three nominal
    ''' sets, using the same row numbering and the same 255 "all rows" branch as the voltage method.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        Dim GensNomFrq(2) As Decimal
        Dim GensNomFrq1(2) As Decimal
        Dim GensNomFrq2(2) As Decimal

        GensNomFrq = NomValSet(0)
        GensNomFrq1 = NomValSet(1)
        GensNomFrq2 = NomValSet(2)

        Dim LimLN, LimLn1, LimLn2, TmpVal As Decimal
        ' The frequency base is element 1 of each nominal array and, unlike the voltage base, is
        ' not multiplied by NumUpDwn_Cnfg_GnVltTrns.
        LimLN = GensNomFrq(1)
        LimLn1 = GensNomFrq1(1)
        LimLn2 = GensNomFrq2(1)

        ' No LL label and no CoefPhNTPhPh factor apply to frequency rows; RowIx values outside 0
        ' to 3 and 255 do nothing.
        Select Case RowIx
            Case 0
                ' Same additive percentage as the voltage rows: a base of 50 with p = -5 gives 50
                ' - 2.5 = 47.5, shown as "47.5".
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", TmpVal)
            Case 1
                ' The percentage is taken from NumUpDwn_Cnfg_GnLFrqWrn; with base 50 and p = -2
                ' the label shows "49.0".
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", TmpVal)

            Case 2
                ' The percentage is taken from NumUpDwn_Cnfg_GnHFrqWrn; with base 50 and p = 4 the
                ' label shows "52.0".
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", TmpVal)

            Case 3
                ' The percentage is taken from NumUpDwn_Cnfg_GnHFrqShd.
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", TmpVal)

            ' Repeats cases 0 to 3 in order, so edits to a single row must be copied here as well.
            Case 255
                '***************************************************
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnLFrqShd.Value / 100)
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", TmpVal)
                '***************************************************
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnLFrqWrn.Value / 100)
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", TmpVal)
                '***************************************************
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnHFrqWrn.Value / 100)
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", TmpVal)
                '***************************************************
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", TmpVal)
                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_GnHFrqShd.Value / 100)
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", TmpVal)

        End Select

    End Sub
    ''' <summary>
    ''' Fills the LN and LL labels of the three mains voltage rows (0 to 2) for the three nominal
    ''' sets; RowIx 3 is not handled here and leaves the labels unchanged, while 255 refreshes all
    ''' three rows.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        Dim GensNomVlt(2) As Decimal
        Dim GensNomVlt1(2) As Decimal
        Dim GensNomVlt2(2) As Decimal

        ' The base values are derived exactly as in GensVoltLimLblSet: element 0 of each NomValSet
        ' array times NumUpDwn_Cnfg_GnVltTrns, so a change to that factor also makes these labels
        ' stale.
        GensNomVlt = NomValSet(0)
        GensNomVlt1 = NomValSet(1)
        GensNomVlt2 = NomValSet(2)

        Dim LimLN, LimLn1, LimLn2, LimLL, TmpVal As Decimal

        LimLN = GensNomVlt(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        LimLn1 = GensNomVlt1(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        LimLn2 = GensNomVlt2(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        Select Case RowIx
            Case 0
                ' Row 0 applies the NumUpDwn_Cnfg_MnLVltLim percentage with the same additive
                ' formula as the generator rows.
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", LimLL)
            Case 1
                ' Row 1 applies the NumUpDwn_Cnfg_MnHVltLim percentage; with base 230 and p = 10
                ' the LN label shows "253.0".
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", LimLL)
            ' Row 2 depends on NumUpDwn_Cnfg_MnLVltLim as well as on NumUpDwn_Cnfg_MnVltDrp, so
            ' after changing the low limit, refreshing only row 0 leaves these labels stale; row 2
            ' or 255 must also be run.
            Case 2
                ' First the low limit is computed exactly as in row 0.
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                ' Then the drop percentage is subtracted from that result, not from the base, and
                ' with the opposite sign to the other percentages. Example: base 230, low limit
                ' -10 gives 207; a drop of 10 gives 207 - 20.7 = 186.3, shown as "186.3".
                TmpVal = TmpVal - (TmpVal * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                ' The LL label follows the value after both steps, so the drop applies to it as
                ' well.
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                TmpVal = TmpVal - (TmpVal * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                TmpVal = TmpVal - (TmpVal * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", LimLL)

            ' Runs rows 0, 1 and 2 in order with duplicated statements, so formula changes must be
            ' made both here and in the single-row cases.
            Case 255
                'LO L
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", LimLL)

                'H
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_MnHVltLim.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", LimLL)

                '********L drop*********
                TmpVal = LimLN + (LimLN * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                ' The drop is again taken from the already-limited value, matching case 2, so the
                ' two places must stay identical to show the same figures.
                TmpVal = TmpVal - (TmpVal * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn1 + (LimLn1 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                TmpVal = TmpVal - (TmpVal * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", LimLL)

                TmpVal = LimLn2 + (LimLn2 * NumUpDwn_Cnfg_MnLVltLim.Value / 100)
                TmpVal = TmpVal - (TmpVal * NumUpDwn_Cnfg_MnVltDrp.Value / 100)
                LimLL = TmpVal * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", TmpVal)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", LimLL)

        End Select
    End Sub
#End Region

End Class

End Namespace
