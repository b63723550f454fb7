' Recomputes the read-only labels beside the mains and generator limit settings. Each percentage
' entered in a NumericUpDown becomes an absolute voltage or frequency for the three nominal arrays
' returned by NomValSet(0), NomValSet(1) and NomValSet(2). Each method takes a row index and
' writes only that row's labels, or every row's labels when the index is 255; any other index
' leaves all labels untouched because no Case Else exists. Voltage rows scale element 0 of each
' nominal array by GnVltTrns and fill an LN and an LL label. Frequency rows use element 1 unscaled
' and fill one label per array.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Panels"

    ''' <summary>
    ''' Mains panel rows: 0 reads MnLVltLim, 1 reads MnHVltLim, 2 derives the MnVltDrp labels from
    ''' MnLVltLim, and 255 does all three. Because row 2 depends on the MnLVltLim value, a change to
    ''' that setting only refreshes the MnVltDrp labels when the method is also called with 2 or
    ''' 255.
    ''' </summary>
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        ' NomValSet is called afresh on every invocation, so the labels always follow the current
        ' nominal values. Only element 0 is read here, so each returned array needs at least one
        ' element or an IndexOutOfRangeException is raised.
        Dim NoA() As Decimal = NomValSet(0)
        Dim NoB() As Decimal = NomValSet(1)
        Dim NoC() As Decimal = NomValSet(2)
        ' The same GnVltTrns multiplier is applied on this mains panel as on the generator panel.
        ' With a value of 1 the nominal passes through unchanged, and with 0 every label shows
        ' 0.0.
        Dim NL1 As Decimal = NoA(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NL2 As Decimal = NoB(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NL3 As Decimal = NoC(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim LVL As Decimal
        Dim LVLn As Decimal

        Select Case RowIx
            Case 0
                ' The percentage is added to the scaled nominal, so a negative setting gives a
                ' value below nominal. For example, nominal 230 with GnVltTrns 1 and a setting of
                ' -10 gives 230 + (230 * -10) / 100 = 207.0. Decimal arithmetic keeps this exact
                ' until formatting.
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                ' The LN label shows the per-array value and the LL label shows that value
                ' multiplied by CoefPhNTPhPh. LVL must be computed only after LVLn holds the row's
                ' final value.
                LVL = LVLn * CoefPhNTPhPh
                ' The "0.0" format rounds to one decimal place and uses the current culture's
                ' decimal separator.
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", LVL)

                ' The same calculation is repeated for the second and third nominal arrays, whose
                ' labels carry the suffixes 1 and 2.
                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", LVL)

            Case 1
                ' Uses the same formula as row 0 but reads MnHVltLim, so a positive setting places
                ' the value above nominal.
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", LVL)

            Case 2
                ' The MnVltDrp value starts from the MnLVltLim result, not from the nominal, so
                ' both settings shape this label.
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                ' Here the percentage is subtracted, unlike the other rows, so a positive MnVltDrp
                ' lowers the value. Continuing the example, 207.0 with a setting of 10 gives 207 -
                ' 20.7 = 186.3 for LN.
                LVLn = LVLn - (LVLn * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                LVLn = LVLn - (LVLn * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                LVLn = LVLn - (LVLn * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", LVL)

            ' Case 255 repeats the bodies of rows 0, 1 and 2 in that order as separate copies, so
            ' any edit to a single-row case must be made here too.
            Case 255
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_MnHVltLim.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", LVL)

                ' LVLn is rebuilt from NL1 and MnLVltLim rather than reused from the earlier
                ' blocks, so each block stands alone and their order does not affect the results.
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                LVLn = LVLn - (LVLn * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                LVLn = LVLn - (LVLn * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_MnLVltLim.Value) / 100
                LVLn = LVLn - (LVLn * NumUpDwn_Cnfg_MnVltDrp.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", LVL)

        End Select
    End Sub

    ''' <summary>'Used By Gens Tab Only
    ''' </summary>
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        ' Generator voltage rows: 0 reads GnLVltShd, 1 GnLVltWrn, 2 GnHVltWrn, 3 GnHVltShd, and
        ' 255 does all four. Each label is the scaled nominal plus the row's percentage, with no
        ' second subtraction step like the mains MnVltDrp row. As on the mains panel, element 0 of
        ' each NomValSet array must exist.
        Dim NoA() As Decimal = NomValSet(0)
        Dim NoB() As Decimal = NomValSet(1)
        Dim NoC() As Decimal = NomValSet(2)
        ' These scaled nominals are shared by every row below. A change to GnVltTrns therefore
        ' needs a call with 255 to refresh all rows.
        Dim NL1 As Decimal = NoA(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NL2 As Decimal = NoB(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim NL3 As Decimal = NoC(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        Dim LVL As Decimal
        Dim LVLn As Decimal

        Select Case RowIx
            Case 0 'SHd
                ' For example, nominal 400 with GnVltTrns 1 and a GnLVltShd setting of -15 gives
                ' 400 + (400 * -15) / 100 = 340.0 in the LN label. The LL label is 340 times
                ' CoefPhNTPhPh.
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", LVL)

            Case 1 'Wrn
                ' Same formula, reading GnLVltWrn. No ordering between the Shd and Wrn values is
                ' checked here, so the labels show whatever the two settings produce.
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", LVL)

            ' Although commented Wrn like row 1, this row reads GnHVltWrn and writes the GnHVltWrn
            ' labels.
            Case 2 'Wrn
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", LVL)

            Case 3 ' SHd
                ' Although commented SHd like row 0, this row reads GnHVltShd and writes the
                ' GnHVltShd labels.
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", LVL)

            ' Case 255 repeats rows 0 to 3 in order, so per-row edits must be mirrored here.
            Case 255
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_GnLVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", LVL)

                ' Last group of the 255 case, giving the same results as a call with row 3.
                LVLn = NL1 + (NL1 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL2 + (NL2 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", LVL)

                LVLn = NL3 + (NL3 * NumUpDwn_Cnfg_GnHVltShd.Value) / 100
                LVL = LVLn * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", LVLn)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", LVL)
        End Select
    End Sub
    ''' <summary>
    ''' Generator frequency rows: 0 reads GnLFrqShd, 1 GnLFrqWrn, 2 GnHFrqWrn, 3 GnHFrqShd, and 255
    ''' does all four. Frequencies come from element 1 of each nominal array. They are not
    ''' multiplied by GnVltTrns or CoefPhNTPhPh, and each array gets a single label.
    ''' </summary>
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        ' Each NomValSet array must hold at least two elements, because index 1 is read next.
        Dim NoA() As Decimal = NomValSet(0)
        Dim NoB() As Decimal = NomValSet(1)
        Dim NoC() As Decimal = NomValSet(2)
        ' Element 1 is copied once so every row below uses the same three nominal frequencies.
        Dim NoA1 As Decimal = NoA(1)
        Dim NoB1 As Decimal = NoB(1)
        Dim NoC1 As Decimal = NoC(1)
        Dim LVL As Decimal

        Select Case RowIx
            Case 0
                ' For example, nominal 50 with a GnLFrqShd setting of -5 gives 50 + (50 * -5) /
                ' 100 = 47.5, and nominal 60 with the same setting gives 57.0.
                LVL = NoA1 + (NoA1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                ' Results are shown to one decimal place, so finer differences between settings
                ' may display as the same text.
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", LVL)

                LVL = NoB1 + (NoB1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", LVL)

                LVL = NoC1 + (NoC1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", LVL)

            Case 1
                LVL = NoA1 + (NoA1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", LVL)

                LVL = NoB1 + (NoB1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", LVL)

                LVL = NoC1 + (NoC1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", LVL)

            Case 2
                ' A positive GnHFrqWrn setting raises the value. For example, nominal 50 with a
                ' setting of 4 gives 52.0.
                LVL = NoA1 + (NoA1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", LVL)

                LVL = NoB1 + (NoB1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", LVL)

                LVL = NoC1 + (NoC1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", LVL)

            Case 3
                LVL = NoA1 + (NoA1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", LVL)

                LVL = NoB1 + (NoB1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", LVL)

                LVL = NoC1 + (NoC1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", LVL)

            ' Case 255 repeats rows 0 to 3 in order, so per-row edits must be mirrored here.
            Case 255
                LVL = NoA1 + (NoA1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", LVL)

                LVL = NoB1 + (NoB1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", LVL)

                LVL = NoC1 + (NoC1 * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", LVL)

                LVL = NoA1 + (NoA1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", LVL)

                LVL = NoB1 + (NoB1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", LVL)

                LVL = NoC1 + (NoC1 * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", LVL)

                LVL = NoA1 + (NoA1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", LVL)

                LVL = NoB1 + (NoB1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", LVL)

                LVL = NoC1 + (NoC1 * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", LVL)

                LVL = NoA1 + (NoA1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", LVL)

                LVL = NoB1 + (NoB1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", LVL)

                ' This method never reads GnVltTrns, so a change to that setting only affects the
                ' voltage methods, not these frequency labels.
                LVL = NoC1 + (NoC1 * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", LVL)
        End Select
    End Sub

#End Region


End Class
End Namespace
