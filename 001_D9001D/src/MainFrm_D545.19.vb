' Partial piece of the main form that fills configuration controls from the device connection
' record and updates labels that show values derived from other controls. The helpers convert bar
' to psi and Celsius to Fahrenheit, supplying number strings and matching unit captions for the
' same type index. A scale pair sets a widened range from one index of a three-dimensional Int16
' buffer, with the top bound depending on the shared SndMinValBuf. NomValSet supplies the nominal
' RPM values that EngRpmLimLblSet turns into absolute limits, and the code value 255 asks it to
' refresh all four limit rows at once. Most routines catch their own exceptions and return a
' fallback value instead of failing.
Imports System.Management
Imports System.Data.Sql
Imports System.IO.Ports


Imports D9001D.MangAlarm
Imports D9001D.MangComm
Imports D9001D.MangCnfg
Imports D9001D.Language

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-index lower bounds read by MaxValFnc. The entry for an index has to exist before
    ''' MaxValFnc is called for that index; otherwise the call fails and returns its fallback of 3.
    ''' </summary>
    Public SndMinValBuf() As Int16

    ''' <summary>
    ''' The PrmVal labels show a control's own value, and the Dsp labels show that value multiplied
    ''' by NumUpDwn_Cnfg_GnVltTrns; RfrshDisplydVal writes both.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_CrnkCVlt_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltHys_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt2_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt1_Dsp As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltTrns_DspVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_CrnkCVlt_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnVltHys_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt2_PrmVal As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVlt1_PrmVal As System.Windows.Forms.Label

#Region "Clear 13 Cnfg Param Extr's Fncn"

    ''' <summary>
    ''' Copies every network and serial setting from MBVariable.DevConStatus into its control, in
    ''' order. All assignments share one Try, so the first that throws ends the method and leaves
    ''' the remaining controls unchanged. The method still returns normally.
    ''' </summary>
    Public Sub ResetDevConStatus()
        Try

            ' A NumericUpDown throws ArgumentOutOfRangeException when given a value outside its
            ' Minimum to Maximum range, so a stored value outside a control's range stops the copy
            ' here or at any later line.
            NumUpDwn_Cnfg_ModBusAdr.Value = MBVariable.DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = MBVariable.DevConStatus.MbTcpPort
            ChckBx_Cnfg_EthrntEnb.Checked = MBVariable.DevConStatus.EthrntEnb
            NumUpDwn_Cnfg_NtwIpOct1.Value = MBVariable.DevConStatus.NetworkIp(0)
            NumUpDwn_Cnfg_NtwIpOct2.Value = MBVariable.DevConStatus.NetworkIp(1)
            NumUpDwn_Cnfg_NtwIpOct3.Value = MBVariable.DevConStatus.NetworkIp(2)
            NumUpDwn_Cnfg_NtwIpOct4.Value = MBVariable.DevConStatus.NetworkIp(3)
            NumUpDwn_Cnfg_GwyIpOct1.Value = MBVariable.DevConStatus.GateWayIp(0)
            NumUpDwn_Cnfg_GwyIpOct2.Value = MBVariable.DevConStatus.GateWayIp(1)
            NumUpDwn_Cnfg_GwyIpOct3.Value = MBVariable.DevConStatus.GateWayIp(2)
            NumUpDwn_Cnfg_GwyIpOct4.Value = MBVariable.DevConStatus.GateWayIp(3)
            NumUpDwn_Cnfg_SubMskOct1.Value = MBVariable.DevConStatus.SubnetMask(0)
            NumUpDwn_Cnfg_SubMskOct2.Value = MBVariable.DevConStatus.SubnetMask(1)
            NumUpDwn_Cnfg_SubMskOct3.Value = MBVariable.DevConStatus.SubnetMask(2)
            NumUpDwn_Cnfg_SubMskOct4.Value = MBVariable.DevConStatus.SubnetMask(3)
            NumUpDwn_Cnfg_UsrIp1Oct1.Value = MBVariable.DevConStatus.UserIPNumber1(0)
            NumUpDwn_Cnfg_UsrIp1Oct2.Value = MBVariable.DevConStatus.UserIPNumber1(1)
            NumUpDwn_Cnfg_UsrIp1Oct3.Value = MBVariable.DevConStatus.UserIPNumber1(2)
            NumUpDwn_Cnfg_UsrIp1Oct4.Value = MBVariable.DevConStatus.UserIPNumber1(3)
            NumUpDwn_Cnfg_UsrIp2Oct1.Value = MBVariable.DevConStatus.UserIPNumber2(0)
            NumUpDwn_Cnfg_UsrIp2Oct2.Value = MBVariable.DevConStatus.UserIPNumber2(1)
            NumUpDwn_Cnfg_UsrIp2Oct3.Value = MBVariable.DevConStatus.UserIPNumber2(2)
            NumUpDwn_Cnfg_UsrIp2Oct4.Value = MBVariable.DevConStatus.UserIPNumber2(3)
            NumUpDwn_Cnfg_UsrIp3Oct1.Value = MBVariable.DevConStatus.UserIPNumber3(0)
            NumUpDwn_Cnfg_UsrIp3Oct2.Value = MBVariable.DevConStatus.UserIPNumber3(1)
            NumUpDwn_Cnfg_UsrIp3Oct3.Value = MBVariable.DevConStatus.UserIPNumber3(2)
            NumUpDwn_Cnfg_UsrIp3Oct4.Value = MBVariable.DevConStatus.UserIPNumber3(3)
            ChckBx_Cnfg_Rs485Enb.Checked = MBVariable.DevConStatus.Rs485Enb
            ' The stored index has to be -1 or lie within the combo box's item count, or the
            ' setter throws and falls into the Catch.
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = MBVariable.DevConStatus.Rs485BaudIx

        Catch ex As Exception
            If False Then MsgBox("ResetDevConStatus() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' Runs the fifteen InitSet calls in a fixed order and returns the sum of their results. Each
    ''' call runs whatever the earlier ones returned, so the total cannot show which call produced
    ''' which part.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        Dim RtnVal As Integer = 0

        RtnVal += InitSetCnfgPrgPrm()
        RtnVal += InitSetCnfgElcPrm()
        RtnVal += InitSetCnfgEngPrm()
        RtnVal += InitSetCnfgExtrPrm()
        RtnVal += InitSetCnfgIOPrm()

        RtnVal += InitSetCnfgSnd01Prm()
        RtnVal += InitSetCnfgSnd23Prm()
        RtnVal += InitSetCnfgSnd45Prm()
        RtnVal += InitSetCnfgSnd67Prm()

        RtnVal += InitSetCnfgCommPrm()
        RtnVal += InitSetCnfgSynPrm()
        RtnVal += InitSetCnfgInStr1Prm()
        RtnVal += InitSetCnfgInStr2Prm()
        RtnVal += InitSetCnfgInStr3Prm()
        RtnVal += InitSetCnfgInStr4Prm()

        Return RtnVal
    End Function

#End Region


#Region "Unit Conversion Fcn's"
    ''' <summary>
    ''' Multiplies by 14.503795 psi per bar, so 2 bar gives 29.00759. The Catch returns 0.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Dim RtnVal As Double
        Try
            RtnVal = Val * 14.503795
            Return RtnVal

        Catch ex As Exception
            If False Then MsgBox("CnvrtBarToPsi() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            RtnVal = 0
            Return RtnVal
        End Try
    End Function
    ''' <summary>
    ''' Celsius to Fahrenheit: 100 gives 100 * 1.8 + 32 = 212, and -40 stays -40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Dim RtnVal As Double
        Try
            RtnVal = Val * 1.8 + 32
            Return RtnVal

        Catch ex As Exception
            If False Then MsgBox("CnvrtCntToFhr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            RtnVal = 0
            Return RtnVal
        End Try
    End Function
    ''' <summary>
    ''' Type 0 treats Val as bar and type 1 as Celsius, and each result is formatted to one decimal,
    ''' so 1.5 with type 0 gives "21.8". Type 2 gives "---". Any other type leaves the initial empty
    ''' string, and "???" comes back only on an exception. The type numbers match SetUnitLblStr.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String
        Dim RtnVal As String
        Try
            RtnVal = ""

            Select Case TypIx
                Case 0
                    RtnVal = String.Format("{0:0.0}", CnvrtBarToPsi(Val))

                Case 1
                    RtnVal = String.Format("{0:0.0}", CnvrtCntToFhr(Val))

                Case 2
                    RtnVal = "---"

            End Select

            Return RtnVal

        Catch ex As Exception
            If False Then MsgBox(" CnvrtUnitToUnitStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            RtnVal = "???"
            Return RtnVal
        End Try
    End Function
    ''' <summary>
    ''' Returns a two-element array of unit captions: element 0 for the input unit and element 1 for
    ''' the unit CnvrtUnitToUnitStr produces. Type 2 has a blank second caption because no
    ''' conversion exists for it. An unknown type gets "---" in both elements.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Dim RtnVal() As String
        Try

            ReDim RtnVal(1)

            Select Case TypIx
                Case 0
                    RtnVal(0) = "Bar"
                    RtnVal(1) = "Psi"
                Case 1
                    RtnVal(0) = "°C"
                    RtnVal(1) = "°F"
                Case 2
                    RtnVal(0) = "%"
                    RtnVal(1) = " "
                Case Else
                    RtnVal(0) = "---"
                    RtnVal(1) = "---"

            End Select

            Return RtnVal

        Catch ex As Exception
            If False Then MsgBox(" SetUnitLblStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            ReDim RtnVal(1)
            RtnVal(0) = "???"
            RtnVal(1) = "???"
            Return RtnVal
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Scans positions 0 to 15 of the second dimension, reading only element 1 of the third, for
    ''' index SndIx. The search starts at 0, so a set with no positive entries gives 0 before the
    ''' floor is applied.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Int16, ByVal SndIx As Integer) As Int16
        Dim IxOffs As Integer
        Dim RtnVal As Int16
        Try

            RtnVal = 0

            For IxOffs = 0 To 15
                If ValBuf(SndIx, IxOffs, 1) > RtnVal Then RtnVal = ValBuf(SndIx, IxOffs, 1)

            Next

            ' The floor is 3 when the stored minimum is 0 or above. For a negative minimum it is
            ' that minimum plus 3. For example, a minimum of -2 raises a maximum of 0 to 1, which
            ' the 10 % step leaves at 1. A minimum of -50 gives a floor of -47, so an all-negative
            ' set stays at 0.
            If SndMinValBuf(SndIx) < 0 Then
                If RtnVal < SndMinValBuf(SndIx) + 3 Then RtnVal = SndMinValBuf(SndIx) + 3
            Else
                If RtnVal < 3 Then RtnVal = 3
            End If

            ' "/" is floating-point division and the result is narrowed back to Int16. For
            ' example, 20 becomes 22 and 5.5 rounds to 6. Maxima above 29788 are held at the
            ' Int16 range's top.
            RtnVal = Math.Min(110 * RtnVal / 100, Short.MaxValue) '10 % Extra
            Return RtnVal

        Catch ex As Exception
            If False Then MsgBox(" MaxValFnc() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' An index outside either array, or a missing SndMinValBuf, ends here with the floor
            ' value 3.
            Return 3
        End Try
    End Function
    ''' <summary>
    ''' Finds the smallest element-1 value at positions 0 to 15 for SndIx, starting from 0, so the
    ''' result is never above 0.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Int16, ByVal SndIx As Integer) As Int16
        Dim IxOffs As Integer
        Dim RtnVal As Int16
        Try

            RtnVal = 0

            For IxOffs = 0 To 15
                If ValBuf(SndIx, IxOffs, 1) < RtnVal Then RtnVal = ValBuf(SndIx, IxOffs, 1)

            Next

            ' A set with no negative values reports exactly 0, with no headroom added.
            If RtnVal >= 0 Then
                RtnVal = 0
            Else
                ' Widens a negative minimum by 10 % in floating point and narrows it back to
                ' Int16. For example, -20 becomes -22 and -5 becomes -5.5, which rounds to -6.
                ' Below -29789 the product leaves the Int16 range, and the Catch returns 0.
                RtnVal = 110 * RtnVal / 100     '10 % Extra
            End If

            Return RtnVal

        Catch ex As Exception
            If False Then MsgBox(" MinValFnc() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Refreshes the limit labels of each group with the same row code.
    ''' </summary>
    Private Sub InitScndValLbl()
        Dim RowIx As Integer

        ' 255 is the code that EngRpmLimLblSet treats as "all rows", and the same code goes to the
        ' other four setters.
        RowIx = &HFF
        EngRpmLimLblSet(RowIx)      '12/11/10
        GensVoltLimLblSet(RowIx)    '9/22/10
        GensFrqLimLblSet(RowIx)
        MainsVoltLimLblSet(RowIx)   '10/07/10
        MainsFrqLimLblSet(RowIx)    '10/22/10

    End Sub
    ''' <summary>
    ''' Each limit label shows a nominal RPM shifted by the row's percentage: nominal + nominal *
    ''' pct / 100. With Rpm1 at 1500, 10 gives "1650" and -10 gives "1350". The math is in Decimal
    ''' and the output is formatted to whole numbers. Each row fills three labels, one for each of
    ''' the three nominal sets.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)     '12/11/10

        Dim NomRpmBuf(2) As Decimal
        Dim SetVal1 As Decimal
        Dim SetVal2 As Decimal
        Dim SetVal3 As Decimal

        ' Element 2 of each NomValSet result comes from an Rpm control. The three calls give the
        ' nominal values for sets 1, 2 and 3.
        NomRpmBuf = NomValSet(0)
        SetVal1 = NomRpmBuf(2)
        NomRpmBuf = NomValSet(1)
        SetVal2 = NomRpmBuf(2)
        NomRpmBuf = NomValSet(2)
        SetVal3 = NomRpmBuf(2)


        Dim WrkDecVal As Decimal
        ' Rows 0 to 3 are shutdown-low, warning-low, warning-high and shutdown-high. Only one
        ' row's three labels change per call.
        Select Case RowIx
            Case 0
                WrkDecVal = SetVal1 + (SetVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", (WrkDecVal))  '12/11/10
                WrkDecVal = SetVal2 + (SetVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", (WrkDecVal))  '12/11/10
                WrkDecVal = SetVal3 + (SetVal3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", (WrkDecVal))  '12/11/10
            Case 1
                WrkDecVal = SetVal1 + (SetVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", (WrkDecVal))  '12/11/10
                WrkDecVal = SetVal2 + (SetVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", (WrkDecVal))  '12/11/10
                WrkDecVal = SetVal3 + (SetVal3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", (WrkDecVal))  '12/11/10

            Case 2                                                                  '9/20/10
                WrkDecVal = SetVal1 + (SetVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", (WrkDecVal))
                WrkDecVal = SetVal2 + (SetVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)        '12/13/10
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", (WrkDecVal))
                WrkDecVal = SetVal3 + (SetVal3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)        '12/13/10
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", (WrkDecVal))

            Case 3
                WrkDecVal = SetVal1 + (SetVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)                     '9/20/10
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", (WrkDecVal))
                WrkDecVal = SetVal2 + (SetVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)        '12/13/10
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", (WrkDecVal))
                WrkDecVal = SetVal3 + (SetVal3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)        '12/13/10
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", (WrkDecVal))

            ' Only 255 reaches the full refresh of all four rows. Any other unmatched row value
            ' leaves every label unchanged.
            Case Else
                If RowIx = 255 Then
                    WrkDecVal = SetVal1 + (SetVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)                                  'ShtDwnLLim_Rpm   '12/11/10
                    Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", (WrkDecVal))
                    WrkDecVal = SetVal2 + (SetVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)                                  'ShtDwnLLim_Rpm   '12/11/10
                    Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", (WrkDecVal))
                    WrkDecVal = SetVal3 + (SetVal3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)                                  'ShtDwnLLim_Rpm   '12/11/10
                    Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", (WrkDecVal))      '12/14/10


                    WrkDecVal = SetVal1 + (SetVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)                                     'WrnLLim_Rpm  '12/11/10
                    Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", (WrkDecVal))
                    WrkDecVal = SetVal2 + (SetVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)                                     'WrnLLim_Rpm  '12/11/10
                    Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", (WrkDecVal))
                    WrkDecVal = SetVal3 + (SetVal3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)                                     'WrnLLim_Rpm  '12/11/10
                    Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", (WrkDecVal))         '12/14/10

                    WrkDecVal = SetVal1 + (SetVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)                                     'WrnHLim_Rpm  '12/11/10
                    Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", (WrkDecVal))
                    WrkDecVal = SetVal2 + (SetVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)                                     'WrnHLim_Rpm  '12/11/10
                    Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", (WrkDecVal))
                    WrkDecVal = SetVal3 + (SetVal3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)                                     'WrnHLim_Rpm  '12/11/10
                    Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", (WrkDecVal))         '12/14/10

                    WrkDecVal = SetVal1 + (SetVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)                                  'ShtDwnHLim_Rpm   '12/11/10
                    Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", (WrkDecVal))
                    WrkDecVal = SetVal2 + (SetVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)                                  'ShtDwnHLim_Rpm   '12/11/10
                    Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", (WrkDecVal))
                    WrkDecVal = SetVal3 + (SetVal3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)                                  'ShtDwnHLim_Rpm   '12/11/10
                    Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", (WrkDecVal))     '12/14/10
                End If

        End Select

    End Sub
    ''' <summary>
    ''' Writes each control's own value into its PrmVal label, then the product with the GnVltTrns
    ''' value into the Dsp labels. Voltages use one decimal, and the hysteresis and cranking values
    ''' use whole numbers.
    ''' </summary>
    Private Sub RfrshDisplydVal()
        Dim WrkDecVal As Decimal
        WrkDecVal = 0
        WrkDecVal = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", (WrkDecVal))
        WrkDecVal = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", (WrkDecVal))
        WrkDecVal = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", (WrkDecVal))
        WrkDecVal = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", (WrkDecVal))
        WrkDecVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", (WrkDecVal))

        ' For example, GnNomVlt1 230 with a GnVltTrns value of 2.0 shows "460.0". With a GnVltTrns
        ' value of 0, every Dsp label shows zero.
        WrkDecVal = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", (WrkDecVal))
        WrkDecVal = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", (WrkDecVal))
        WrkDecVal = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", (WrkDecVal))
        WrkDecVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", (WrkDecVal))
    End Sub     '9/24/10
    ''' <summary>
    ''' Returns a new three-element array holding the GnNomVlt, GnNomFrq and Rpm values for the
    ''' chosen set, at indexes 0, 1 and 2. Any Slct other than 0, 1 or 2 returns all zeros, which
    ''' EngRpmLimLblSet would show as limits of "0".
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Int32) As Decimal()
        Dim WrkBuf(2) As Decimal

        Select Case Slct
            Case 0
                WrkBuf(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                WrkBuf(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                WrkBuf(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                WrkBuf(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                WrkBuf(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                WrkBuf(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                WrkBuf(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                WrkBuf(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                WrkBuf(2) = NumUpDwn_Cnfg_Rpm3.Value
        End Select

        ' A new array is built on each call, so callers can keep or change the result without
        ' affecting later calls.
        Return WrkBuf

    End Function
End Class
End Namespace
