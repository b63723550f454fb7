' Turns the percentage limit settings on the configuration form into absolute values and writes
' them into display labels. There are three methods: one for generator voltage, one for generator
' frequency and one for mains voltage. Each method first fetches three base arrays from NomValSet
' with indexes 0, 1 and 2, derives a base quantity from each, and then applies the matching
' NumericUpDown percentage as base plus base times percent over 100. RowIx picks which limit row
' to refresh, and &HFF refreshes every row of that method in one pass. Voltage rows show the value
' and that value multiplied by CoefPhNTPhPh in paired LN and LL labels, while frequency rows show
' one value per base.
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'User input limit on the Label
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub GensVoltLimLblSet(ByVal RowIx As Integer)
        ' Refreshes the generator voltage limit labels for the row chosen by RowIx: 0 is low
        ' shutdown, 1 low warning, 2 high warning, 3 high shutdown and &HFF all four. Any other
        ' value matches no Case and leaves every label as it was, though the three NomValSet calls
        ' below still run first.
        Dim NomVoltRY() As Decimal
        Dim NomVoltYB() As Decimal
        Dim NomVoltBR() As Decimal
        ' NumericUpDown.Value is Decimal, so all the limit arithmetic below stays in Decimal and
        ' avoids binary floating-point rounding before the one-decimal display.
        Dim QntyNVRY, QntyNVYB, QntyNVBR As Decimal

        ' Each NomValSet result is read at index 0 below, so every returned array needs at least
        ' one element or the indexing throws IndexOutOfRangeException.
        NomVoltRY = NomValSet(0)
        NomVoltYB = NomValSet(1)
        NomVoltBR = NomValSet(2)

        ' The base for every row is the index-0 value times the NumUpDwn_Cnfg_GnVltTrns setting.
        ' For example, 230 with a setting of 1 gives 230, and with a setting of 2 gives 460. The
        ' product is computed once here and reused by every row of the Select.
        QntyNVRY = NomVoltRY(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        QntyNVYB = NomVoltYB(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        QntyNVBR = NomVoltBR(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        Select Case RowIx
            Case 0          'Supply Low Voltage Shutdown
                Dim Temp2 As Decimal
                ' The percentage is added to the base, so a negative setting gives a value under
                ' the base. With a base of 230 and a setting of -10, 230 + (230 * -10) / 100 = 230
                ' - 23 = 207, shown as 207.0.
                Dim Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                ' The second figure is derived from the already offset value, not from the base,
                ' so it reflects both the percentage and CoefPhNTPhPh.
                Temp2 = Temp * CoefPhNTPhPh

                ' The format {0:0.0} rounds to one decimal place and uses the current culture's
                ' decimal separator, so the label text is for display and not a stable value to
                ' parse back.
                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", Temp2)

                ' Temp is reused for the second base. The label pair suffixed 1 belongs to
                ' NomValSet(1), and the pair suffixed 2 belongs to NomValSet(2).
                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", Temp2)
            Case 1          'Supply Low Voltage Warn
                Dim Temp2 As Decimal
                ' Same arithmetic as row 0; only the percentage comes from the low warning control
                ' instead of the low shutdown one.
                Dim Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", Temp2)
            Case 2          'Supply High Voltage Warn
                Dim Temp2 As Decimal
                ' Whether this row lands above or below the base depends only on the sign of the
                ' control's value, because the code always adds the percentage. With a base of 230
                ' and a setting of 10, it shows 253.0.
                Dim Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh
                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", Temp2)
            Case 3          'Supply High Voltage Shutdown
                Dim Temp2 As Decimal
                ' High shutdown row, built the same way from NumUpDwn_Cnfg_GnHVltShd.
                Dim Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", Temp2)
            Case &HFF       'All
                Dim Temp2 As Decimal
                ' The All case repeats the four single-row blocks in order 0 to 3 with identical
                ' formulas and labels. An edit to one row's formula or label names must be made in
                ' both places, or a single-row refresh and a full refresh will show different
                ' numbers.
                Dim Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)     'Low Voltage Shutdown OR LowVoltageTrip
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltShd_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltShd_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)     'Low Voltage Shutdown OR LowVoltageTrip
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltShd1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltShd1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_GnLVltShd.Value) / 100)     'Low Voltage Shutdown OR LowVoltageTrip
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltShd2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltShd2_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltWrn_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltWrn_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltWrn1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltWrn1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_GnLVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnLVltWrn2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnLVltWrn2_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltWrn_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltWrn_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltWrn1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltWrn1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_GnHVltWrn.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltWrn2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltWrn2_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltShd_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltShd_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltShd1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltShd1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_GnHVltShd.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_GnHVltShd2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_GnHVltShd2_ValLL.Text = String.Format("{0:0.0}", Temp2)
        End Select
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'User input limit on the Label
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub GensFrqLimLblSet(ByVal RowIx As Integer)
        ' Refreshes the generator frequency limit labels with the same RowIx scheme as the voltage
        ' method: 0 to 3 pick one row, &HFF picks all, and other values update nothing. Each base
        ' is read at index 1 of the NomValSet arrays, so those arrays need at least two elements.
        Dim NomFrqRY() As Decimal
        Dim NomFrqYB() As Decimal
        Dim NomFrqBR() As Decimal
        Dim QntyNFRY, QntyNFYB, QntyNFBR As Decimal

        NomFrqRY = NomValSet(0)
        NomFrqYB = NomValSet(1)
        NomFrqBR = NomValSet(2)

        ' Unlike voltage, the frequency base is used as is, with no multiplier and no phase
        ' coefficient. Each row fills a single label per base rather than an LN and LL pair.
        QntyNFRY = NomFrqRY(1)
        QntyNFYB = NomFrqYB(1)
        QntyNFBR = NomFrqBR(1)

        Select Case RowIx
            Case 0              'Supply Low Frequency Shutdown
                ' A base of 50 with a setting of -5 gives 50 + (50 * -5) / 100 = 47.5, shown as
                ' 47.5. A base of 60 with a setting of 2 gives 61.2.
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", QntyNFRY + ((QntyNFRY * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100))
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", QntyNFYB + ((QntyNFYB * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100))
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", QntyNFBR + ((QntyNFBR * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100))
            Case 1              'Supply Low Frequency Warn
                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", QntyNFRY + ((QntyNFRY * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100))
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", QntyNFYB + ((QntyNFYB * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100))
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", QntyNFBR + ((QntyNFBR * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100))
            Case 2              'Supply High Frequency Warn
                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", QntyNFRY + ((QntyNFRY * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100))
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", QntyNFYB + ((QntyNFYB * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100))
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", QntyNFBR + ((QntyNFBR * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100))
            Case 3              'Supply High Frequency Shutdown
                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", QntyNFRY + ((QntyNFRY * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100))
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", QntyNFYB + ((QntyNFYB * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100))
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", QntyNFBR + ((QntyNFBR * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100))
            ' Recomputes all four rows with the same expressions as cases 0 to 3, so the two
            ' copies must be kept in step when either changes.
            Case &HFF           'All
                Lbl_Cnfg_GnLFrqShd_Val.Text = String.Format("{0:0.0}", QntyNFRY + ((QntyNFRY * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100))
                Lbl_Cnfg_GnLFrqShd_Val1.Text = String.Format("{0:0.0}", QntyNFYB + ((QntyNFYB * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100))
                Lbl_Cnfg_GnLFrqShd_Val2.Text = String.Format("{0:0.0}", QntyNFBR + ((QntyNFBR * NumUpDwn_Cnfg_GnLFrqShd.Value) / 100))

                Lbl_Cnfg_GnLFrqWrn_Val.Text = String.Format("{0:0.0}", QntyNFRY + ((QntyNFRY * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100))
                Lbl_Cnfg_GnLFrqWrn_Val1.Text = String.Format("{0:0.0}", QntyNFYB + ((QntyNFYB * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100))
                Lbl_Cnfg_GnLFrqWrn_Val2.Text = String.Format("{0:0.0}", QntyNFBR + ((QntyNFBR * NumUpDwn_Cnfg_GnLFrqWrn.Value) / 100))

                Lbl_Cnfg_GnHFrqWrn_Val.Text = String.Format("{0:0.0}", QntyNFRY + ((QntyNFRY * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100))
                Lbl_Cnfg_GnHFrqWrn_Val1.Text = String.Format("{0:0.0}", QntyNFYB + ((QntyNFYB * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100))
                Lbl_Cnfg_GnHFrqWrn_Val2.Text = String.Format("{0:0.0}", QntyNFBR + ((QntyNFBR * NumUpDwn_Cnfg_GnHFrqWrn.Value) / 100))

                Lbl_Cnfg_GnHFrqShd_Val.Text = String.Format("{0:0.0}", QntyNFRY + ((QntyNFRY * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100))
                Lbl_Cnfg_GnHFrqShd_Val1.Text = String.Format("{0:0.0}", QntyNFYB + ((QntyNFYB * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100))
                Lbl_Cnfg_GnHFrqShd_Val2.Text = String.Format("{0:0.0}", QntyNFBR + ((QntyNFBR * NumUpDwn_Cnfg_GnHFrqShd.Value) / 100))
        End Select
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'User input limit on the Label
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub MainsVoltLimLblSet(ByVal RowIx As Integer)
        ' Refreshes the mains voltage labels: 0 is the low limit, 1 the high limit, 2 the drop
        ' limit and &HFF all three. RowIx 3 and any other value match no Case, so nothing is
        ' updated.
        Dim NomVoltRY() As Decimal
        Dim NomVoltYB() As Decimal
        Dim NomVoltBR() As Decimal
        Dim QntyNVRY, QntyNVYB, QntyNVBR As Decimal

        NomVoltRY = NomValSet(0)
        NomVoltYB = NomValSet(1)
        NomVoltBR = NomValSet(2)

        ' The mains bases use the same NumUpDwn_Cnfg_GnVltTrns multiplier as the generator voltage
        ' method, so a change to that control alters the results of both methods.
        QntyNVRY = NomVoltRY(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        QntyNVYB = NomVoltYB(0) * NumUpDwn_Cnfg_GnVltTrns.Value
        QntyNVBR = NomVoltBR(0) * NumUpDwn_Cnfg_GnVltTrns.Value

        Select Case RowIx
            Case 0          'Low Voltage Limit
                Dim Temp2 As Decimal
                Dim Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh


                ' ValLN labels get the offset value and ValLL labels get that value times
                ' CoefPhNTPhPh, the same layout as the generator voltage rows.
                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", Temp2)
            Case 1          'High Voltage Limit
                Dim Temp2 As Decimal
                ' With a base of 230 and a high limit setting of 10, this shows 230 + 23 = 253.0,
                ' and the LL label shows 253 times CoefPhNTPhPh.
                Dim Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh


                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", Temp2)
            Case 2          'Voltage drop limit
                Dim Temp2 As Decimal

                ' The drop row has no base of its own. It starts from the low-limit value and then
                ' takes the drop percentage off that result, so the low-limit setting feeds into
                ' it as well.
                Dim Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                ' With a base of 400 and a low limit of -10 the start is 360. A drop of 5 then
                ' gives 360 - (360 * 5) / 100 = 342. The two percentages compound, so the result
                ' is not base times (1 - 15/100), which would be 340.
                Temp = Temp - ((Temp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                ' These labels depend on NumUpDwn_Cnfg_MnLVltLim too, so a call with RowIx 0 alone
                ' leaves them showing values from the old low limit. They reflect it only after a
                ' call with 2 or &HFF.
                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp = Temp - ((Temp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp = Temp - ((Temp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", Temp2)
            Case &HFF
                Dim Temp2 As Decimal

                ' The All case runs the low, high and drop blocks in that order with the same
                ' formulas as cases 0 to 2.
                Dim Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnLVltLim_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnLVltLim_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnLVltLim1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnLVltLim1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnLVltLim2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnLVltLim2_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh


                Lbl_Cnfg_MnHVltLim_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnHVltLim_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnHVltLim1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnHVltLim1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_MnHVltLim.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnHVltLim2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnHVltLim2_ValLL.Text = String.Format("{0:0.0}", Temp2)

                ' The drop block recomputes the low-limit value from the control instead of
                ' reading the labels written above, so its result does not depend on the order of
                ' the earlier blocks.
                Temp = QntyNVRY + ((QntyNVRY * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp = Temp - ((Temp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnVltDrp_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVYB + ((QntyNVYB * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp = Temp - ((Temp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp1_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnVltDrp1_ValLL.Text = String.Format("{0:0.0}", Temp2)

                Temp = QntyNVBR + ((QntyNVBR * NumUpDwn_Cnfg_MnLVltLim.Value) / 100)
                Temp = Temp - ((Temp * NumUpDwn_Cnfg_MnVltDrp.Value) / 100)
                Temp2 = Temp * CoefPhNTPhPh

                Lbl_Cnfg_MnVltDrp2_ValLN.Text = String.Format("{0:0.0}", Temp)
                Lbl_Cnfg_MnVltDrp2_ValLL.Text = String.Format("{0:0.0}", Temp2)
        End Select
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

End Class
End Namespace
