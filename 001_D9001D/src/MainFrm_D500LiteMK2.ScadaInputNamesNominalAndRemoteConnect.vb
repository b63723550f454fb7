' Resolves display names for the controller's digital inputs and event records, keeps paired
' slider and numeric-box controls for nominal generator settings in step, and opens remote
' connections. A name depends on the input's configured parameter: when its parsed function code
' is zero the user-entered name is read from four string blocks, otherwise a default text indexed
' by that function code is used. In each slider/numeric pair both controls hold the same setting,
' often with the slider holding an integer scaled by 10 and the box showing the real value, and
' the handlers copy one into the other only while AllEvntEnb is True. Remote_Connect dispatches on
' the connection type to one of four connect routines and then, depending on ConnectStatus and the
' cancel-monitoring flag, either starts the SCADA view or enables the polling timer.
Imports System
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the name to show for digital input InputNumber (0..43). An input with function code
    ''' 0 gets its configured name; any other function code gets the default text for that function.
    ''' It does the same lookup as DigitalInputNames for the function-0 case.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String

        Dim InPrmD As UInt16 = CUInt(0)

        Dim parsedData As INDataPars

        Dim ret_val As String = ""

        ' The raw parameter word for this input is decoded by ParseInputData; only its InpFunc
        ' field is used here.
        InPrmD = CnfgIOPrm.DigINParam(InputNumber)

        parsedData = ParseInputData(InPrmD)

        If parsedData.InpFunc = 0 Then
            ' Inputs are spread over four string blocks: 0..11 in CnfgInStr1Prm, 12..23 in
            ' CnfgInStr2Prm, 24..35 in CnfgInStr3Prm and 36..43 in CnfgInStr4Prm. Input 13, for
            ' example, reads DigIN14Str. A number outside 0..43 matches no case and returns the
            ' empty string.
            Select Case InputNumber
                Case 0
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    ret_val = ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    ret_val = ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    ret_val = ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    ret_val = ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    ret_val = ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    ret_val = ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    ret_val = ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    ret_val = ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    ret_val = ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    ret_val = ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    ret_val = ChrToStr(CnfgInStr4Prm.DigIN44Str)

            End Select

        Else
            ' The default name is indexed by the function code, not by the input number, so inputs
            ' with the same function share one label.
            ret_val = ret_val & ModBusRam.DigINDefStr(parsedData.InpFunc).ToString.Trim
        End If

        Return ret_val

    End Function

    ''' <summary>
    ''' Always returns 1. Its only effect is to copy SRegParam(11) into the SIM PIN text box as a
    ''' string.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte

        Dim retVal As Byte = CByte(1)

        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString

        Return retVal

    End Function

    ''' <summary>
    ''' Loads six multi-load settings into their slider and numeric-box pairs, using parameter
    ''' indexes 0, 1, 7, 8, 9 and 10. Each pair gets the same raw value with no scaling. A TrackBar
    ''' or NumericUpDown throws if that value is outside its Minimum..Maximum range.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()

        trcBrCntrl_MultiLoadSubstraction.Value = GensetMultiLoadParameters(0)
        NumUpDwn_MultiLoadSubstract.Value = GensetMultiLoadParameters(0)

        trcBrCntrl_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        NumUpDwn_MultiLoadAdd.Value = GensetMultiLoadParameters(1)

        trcBrCntrl_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        NumUpDwn_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)

        trcBrCntrl_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        NumUpDwn_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)

        trcBrCntrl_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        NumUpDwn_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)

        trcBrCntrl_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
        NumUpDwn_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)

    End Sub

    ''' <summary>
    ''' Turns an event-record code into text. Codes that fall in one of the three digital-input
    ''' bands are named like a SCADA input: the configured name for function 0, otherwise the
    ''' function's default text. Every other code is looked up as an alarm.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String

        Dim InPrmD As UInt16 = CUInt(0)

        Dim parsedData As INDataPars

        Dim isDigitalInput As Boolean = False

        Dim digitalInputIndex As Integer = 0

        Dim ret_val As String = ""

        ' Record codes map to digital input indices in three bands: 0..43 as they are, 256..299
        ' minus 256, and 512..555 minus 512. Code 260 gives input 4.
        If tmpRecordCode < 44 Then
            isDigitalInput = True
            digitalInputIndex = tmpRecordCode
        ElseIf tmpRecordCode >= 256 And tmpRecordCode < 300 Then
            isDigitalInput = True
            digitalInputIndex = tmpRecordCode - 256
        ElseIf tmpRecordCode >= 512 And tmpRecordCode < 556 Then
            isDigitalInput = True
            digitalInputIndex = tmpRecordCode - 512
        End If

        ' From here on a band code is handled the same way as FindScadaInputAlarm handles an input
        ' number. Code 516 becomes input 4 and then follows the function-code test below.
        If isDigitalInput Then

            InPrmD = CnfgIOPrm.DigINParam(digitalInputIndex)

            parsedData = ParseInputData(InPrmD)

            If parsedData.InpFunc = 0 Then
                ret_val = ret_val & DigitalInputNames(digitalInputIndex)
            Else
                ret_val = ret_val & ModBusRam.DigINDefStr(parsedData.InpFunc).ToString.Trim
            End If

        Else

            ' Every code outside the input bands is read as an alarm by its low byte. Code 300
            ' gives AlarmDefStr(44).
            ret_val = ret_val & ModBusRam.AlarmDefStr(tmpRecordCode Mod 256).Trim

        End If

        Return ret_val

    End Function

    ''' <summary>
    ''' Returns the display name for input tmpInputNo using the same function-code rule as the other
    ''' lookups. On any exception it returns Nothing rather than an empty string, so callers have to
    ''' handle both results.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String

        Dim inPrmD As UInt16 = CUInt(0)

        Dim parsedData As INDataPars

        Dim isDigitalInput As Boolean = False

        Dim digitalInputIndex As Integer = 0

        Dim ret_val As String = ""

        Try

            inPrmD = CnfgIOPrm.DigINParam(tmpInputNo)

            parsedData = ParseInputData(inPrmD)

            If parsedData.InpFunc = 0 Then
                ret_val = ret_val & DigitalInputNames(tmpInputNo)
            Else
                ret_val = ret_val & ModBusRam.DigINDefStr(parsedData.InpFunc).ToString.Trim
            End If

            ' DigitalInputNames returns "" for numbers outside 0..43 and does not throw, so a
            ' wrong number can still come back as an empty name rather than Nothing.
            Return ret_val

        Catch ex As Exception
            ' The error text appears only in DebugMode; otherwise the failure is silent apart from
            ' the Nothing result.
            If DebugMode Then
                MsgBox("FindScadaInputAlarm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            End If
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Maps an input number 0..43 to its configured name, read through ChrToStr from the matching
    ''' field of the four string blocks (twelve fields each in the first three blocks, eight in the
    ''' fourth). Any other number returns "".
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String

        Dim retStr As String = ""

        Select Case InputNo
            Case 0
                retStr = ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                retStr = ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                retStr = ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                retStr = ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                retStr = ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                retStr = ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                retStr = ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                retStr = ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                retStr = ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                retStr = ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                retStr = ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                retStr = ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                retStr = ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                retStr = ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                retStr = ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                retStr = ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                retStr = ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                retStr = ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                retStr = ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                retStr = ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                retStr = ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                retStr = ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                retStr = ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                retStr = ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                retStr = ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                retStr = ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                retStr = ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                retStr = ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                retStr = ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                retStr = ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                retStr = ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                retStr = ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                retStr = ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                retStr = ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                retStr = ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                retStr = ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                retStr = ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                retStr = ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                retStr = ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                retStr = ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                retStr = ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                retStr = ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                retStr = ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                retStr = ChrToStr(CnfgInStr4Prm.DigIN44Str)

        End Select

        Return retStr

    End Function

    ''' <summary>
    ''' Sets up one synchronization slider and its numeric box from raw integer limits. The slider
    ''' always keeps the raw integers, while the box shows them scaled by DisplayType. With BX01 and
    ''' raw values 0, 500, 100, for example, the slider gets 0..500 at 100 and the box gets
    ''' 0.0..50.0 at 10.0 with step 0.1.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, _
                                                        ByRef nmUpDown As NumericUpDown, _
                                                        ByVal minVal As Integer, _
                                                        ByVal maxVal As Integer, _
                                                        ByVal defVal As Integer, _
                                                        ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)

        'Set Trackbar Values
        trcBar.Minimum = minVal
        ' Maximum is set before Value so that defVal is checked against the new range. A TrackBar
        ' throws when Value falls outside Minimum..Maximum.
        trcBar.Maximum = maxVal
        trcBar.Value = defVal

        'Set Associated NumericUpDown Values
        Select Case DisplayType
            ' In every case Minimum and Maximum are set before Value, because NumericUpDown
            ' rejects a Value outside its current range.
            Case ModBusRam.D700SynchronizationDisplayType.BX1
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1
            Case ModBusRam.D700SynchronizationDisplayType.BX01
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = CDec(minVal) / 10
                nmUpDown.Maximum = CDec(maxVal) / 10
                nmUpDown.Value = CDec(defVal) / 10
                nmUpDown.Increment = 0.1D
            Case ModBusRam.D700SynchronizationDisplayType.BX001
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = CDec(minVal) / 100
                nmUpDown.Maximum = CDec(maxVal) / 100
                nmUpDown.Value = CDec(defVal) / 100
                nmUpDown.Increment = 0.01D
            Case ModBusRam.D700SynchronizationDisplayType.BX0001
                nmUpDown.DecimalPlaces = 3
                nmUpDown.Minimum = CDec(minVal) / 1000
                nmUpDown.Maximum = CDec(maxVal) / 1000
                nmUpDown.Value = CDec(defVal) / 1000
                nmUpDown.Increment = 0.001D
            ' BX10 scales up instead of down: raw 5..100 at 20 becomes 50..1000 at 200, with a
            ' step of 10.
            Case ModBusRam.D700SynchronizationDisplayType.BX10
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = CDec(minVal) * 10
                nmUpDown.Maximum = CDec(maxVal) * 10
                nmUpDown.Value = CDec(defVal) * 10
                nmUpDown.Increment = 10
        End Select

    End Sub

    ''' <summary>
    ''' Writes a raw synchronization value into a box, choosing the divisor from the box's
    ''' DecimalPlaces. With 2 decimals, raw 150 shows as 1.50. Other DecimalPlaces values leave the
    ''' box unchanged.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As NumericUpDown, val As Integer)

        'Set Associated NumericUpDown Values
        Select Case numUpDown.DecimalPlaces
            Case 0
                numUpDown.Value = val
            Case 1
                numUpDown.Value = CDec(val) / 10
            Case 2
                numUpDown.Value = CDec(val) / 100
        End Select

    End Sub

    ''' <summary>
    ''' The reverse of SetNumUpDown_SynchronizationValue: it multiplies a displayed value back to
    ''' the slider's raw integer. With 1 decimal, 12.5 becomes 125. The Double product is converted
    ''' implicitly to the integer Value, so values that are not whole are rounded.
    ''' </summary>
    Private Sub SetTrackBar_SynchronizationValue(ByRef trcBar As TrackBar, val As Double, decimalSpaces As Integer)

        Select Case decimalSpaces
            Case 0
                trcBar.Value = val
            Case 1
                trcBar.Value = 10 * val
            Case 2
                trcBar.Value = 100 * val
        End Select

    End Sub

    ''' <summary>
    ''' The fuel-volume pair stores the same number in both controls, with no scaling.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll

        If AllEvntEnb Then

            nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value

        End If

    End Sub

    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(sender As Object, e As EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged

        If AllEvntEnb Then

            ' Convert.ToInt32 on a Decimal rounds halves to the even integer, so 2.5 becomes 2.
            TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = Convert.ToInt32(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)

        End If

    End Sub

    ''' <summary>
    ''' The slider holds tenths of the box value, so a slider position of 2300 shows as 230.0.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll

        If AllEvntEnb Then

            NumUpDwn_Cnfg_GnNomVlt3.Value = CDec(TrckBr_Cnfg_GnNomVlt3.Value) / 10

            ' After the nominal value changes, the generator and mains voltage limit labels are
            ' recomputed, then the displayed values are refreshed.
            GensVoltLimLblSet(&HFF)

            MainsVoltLimLblSet(&HFF)

            RfrshDisplydVal()

        End If

    End Sub

    ''' <summary>
    ''' This handler also drives the phase-to-phase box. That box's own handler writes back into
    ''' this one, and the exchange stops once an assignment leaves a value unchanged, because
    ''' ValueChanged fires only on an actual change.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged

        If AllEvntEnb Then

            ' 230.04 × 10 = 2300.4, which rounds to slider position 2300.
            TrckBr_Cnfg_GnNomVlt3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)

            ' The result is a Double and is converted when assigned to the Decimal Value. If it
            ' falls outside the phase-to-phase box's range, NumericUpDown throws.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = Convert.ToDouble(NumUpDwn_Cnfg_GnNomVlt3.Value) * CoefPhNTPhPh

            GensVoltLimLblSet(&HFF)

            MainsVoltLimLblSet(&HFF)

            RfrshDisplydVal()

        End If

    End Sub

    ''' <summary>
    ''' Derives the phase-to-neutral value from the phase-to-phase value by dividing by 1.732. An
    ''' entry of 400.0 gives about 230.95.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged

        Dim tempDec As Decimal

        If AllEvntEnb Then

            TrckBr_Cnfg_GnNomVltPhPh3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10)

            tempDec = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D

            ' The result is clamped to the phase-to-neutral box's range because assigning an
            ' out-of-range Value to a NumericUpDown throws.
            If tempDec < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then
                tempDec = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            End If

            If tempDec > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then
                tempDec = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            End If

            NumUpDwn_Cnfg_GnNomVlt3.Value = tempDec

        End If

    End Sub

    ''' <summary>
    ''' This slider also stores tenths: a position of 4000 shows as 400.0 in the phase-to-phase box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll

        If AllEvntEnb Then

            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh3.Value) / 10

        End If

    End Sub

    ''' <summary>
    ''' The frequency slider stores tenths: a position of 500 shows as 50.0. Only the frequency
    ''' limit labels are refreshed here, not the full display.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll

        If AllEvntEnb Then

            NumUpDwn_Cnfg_GnNomFrq3.Value = CDec(TrckBr_Cnfg_GnNomFrq3.Value) / 10

            GensFrqLimLblSet(&HFF)

            MainsFrqLimLblSet(&HFF)

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged

        If AllEvntEnb Then

            TrckBr_Cnfg_GnNomFrq3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)

            GensFrqLimLblSet(&HFF)

            MainsFrqLimLblSet(&HFF)

        End If

    End Sub

    ''' <summary>
    ''' The over-current pair uses a 1:1 mapping between slider and box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll

        If AllEvntEnb Then

            NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged

        If AllEvntEnb Then

            TrckBr_Cnfg_GnOvrCur3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur3.Value)

        End If

    End Sub

    ''' <summary>
    ''' Sets the current transformer secondary box to 1 when checked and 5 when unchecked, through
    ''' SetNumUpDwnValue. This handler runs whether or not AllEvntEnb is set.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(sender As Object, e As EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged

        Try

            If ChckBx_Cnfg_CTSec.Checked Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If

        Catch ex As Exception

            ' Errors are reported only in DebugMode and are otherwise ignored.
            If DebugMode Then
                MessageBox.Show("MainFrm_D500/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & ControlChars.NewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' The idle-speed stop timer pair uses the same number in both controls, with no scaling.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged

        If AllEvntEnb Then

            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)

            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)

        End If

    End Sub

    ''' <summary>
    ''' This Scroll handler runs regardless of AllEvntEnb, unlike the other slider handlers in this
    ''' file.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(sender As Object, e As EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll

        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value

    End Sub

    ''' <summary>
    ''' Opens a remote link by connection type: 1 TCP, 2 SCADA, 3 USB and 4 serial. Any other type
    ''' calls no connect routine, but the ConnectStatus checks below still run.
    ''' </summary>
    Public Sub Remote_Connect()

        Select Case ConnectionDataPack.ConnectionType

            Case 1

                Call Remote_TCP_Connect()

            Case 3

                Call Remote_USB_Connect()

            Case 2

                Call Remote_Scada_Connect()

            Case 4

                Call Remote_Serial_Connect()


        End Select

        ' If the link is up and monitoring is cancelled, the SCADA view starts. If the link is up
        ' and monitoring is not cancelled, the polling timer starts. If the link is down, nothing
        ' further happens here.
        If ConnectStatus And ConnectionDataPack.CancelMonitoring Then

            ' The TCP and SCADA routines set FirstTimeDataReady to True on a successful link, so
            ' both read buttons get disabled on those paths.
            If FirstTimeDataReady Then

                Btn_RdFrmDev.Enabled = False

                Btn_RdFrmFile.Enabled = False

            End If

            ScadaStart()

        ElseIf ConnectStatus And Not ConnectionDataPack.CancelMonitoring Then

            PollingTimer.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' The TCP and SCADA connect routines only read ConnectStatus and never set it, so it has to be
    ''' set before Remote_Connect runs. On success they reset the request state, record the cancel
    ''' flag and query the device name. The name decides whether the main buttons are enabled or
    ''' cleared.
    ''' </summary>
    Private Sub Remote_TCP_Connect()

        Dim tmpDevName As String

        If ConnectStatus Then

            RequestPending = False

            ConnectType = 1

            FirstTimeDataReady = True

            ' The cancel-monitoring choice is copied into bool_ScadaDataCancel so that later code
            ' can read it without going back to ConnectionDataPack.
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            tmpDevName = FindDevice()

            ' InStr returns the 1-based position of a match, or 0 if there is none. Or combines
            ' the eight results bitwise, so any match makes the condition nonzero and therefore
            ' True.
            If InStr(tmpDevName, "D300") Or _
                                        InStr(tmpDevName, "D500") Or _
                                        InStr(tmpDevName, "D700") Or _
                                        InStr(tmpDevName, "D302") Or _
                                        InStr(tmpDevName, "D200 MK2") Or _
                                        InStr(tmpDevName, "D500 Lite MK2") Or _
                                        InStr(tmpDevName, "D600") Or _
                                        InStr(tmpDevName, "D500 MK2") Then

                SetMainFrmBtn()

                BtMdTlStrpMnItm.Enabled = False

                ' The Modbus address, Ethernet-enable and TCP-port controls are disabled once the
                ' device is recognised over this link.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False

                ChckBx_Cnfg_EthrntEnb.Enabled = False

                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False

                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)


            Else

                ' An unrecognised device name clears the main buttons and the connection-type
                ' icon, even though the link itself is up.
                ClrMainFrmBtn()

                TlStrpLbl_CnctType.BackgroundImage = Nothing

            End If

        Else

            ClrMainFrmBtn()

            TlStrpLbl_CnctType.BackgroundImage = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as Remote_TCP_Connect, including ConnectType 1 and connection icon
    ''' CnctTypImg(1).
    ''' </summary>
    Private Sub Remote_Scada_Connect()

        Dim tmpDevName As String

        If ConnectStatus Then

            RequestPending = False

            ConnectType = 1

            FirstTimeDataReady = True

            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            tmpDevName = FindDevice()

            If InStr(tmpDevName, "D300") Or _
                                        InStr(tmpDevName, "D500") Or _
                                        InStr(tmpDevName, "D700") Or _
                                        InStr(tmpDevName, "D302") Or _
                                        InStr(tmpDevName, "D200 MK2") Or _
                                        InStr(tmpDevName, "D500 Lite MK2") Or _
                                        InStr(tmpDevName, "D600") Or _
                                        InStr(tmpDevName, "D500 MK2") Then

                SetMainFrmBtn()

                BtMdTlStrpMnItm.Enabled = False

                NumUpDwn_Cnfg_ModBusAdr.Enabled = False

                ChckBx_Cnfg_EthrntEnb.Enabled = False

                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False

                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)


            Else

                ClrMainFrmBtn()

                TlStrpLbl_CnctType.BackgroundImage = Nothing

            End If

        Else

            ClrMainFrmBtn()

            TlStrpLbl_CnctType.BackgroundImage = Nothing

        End If

    End Sub

End Class
End Namespace
