' Resolves display names for the controller's 44 digital inputs and for event-record codes, and
' keeps paired TrackBar and NumericUpDown controls in step. It also sets up scaled synchronization
' controls and runs the remote connection sequence. Input names come from one of two sources: the
' per-input strings in the four CnfgInStrNPrm blocks, or, when the input's parsed function code is
' non-zero, the default function text in ModBusRam.DigINDefStr. Most change handlers act only
' while MBVariable.AllEvntEnb is set, so values loaded in code with the flag cleared do not ripple
' between controls. Remote_Connect picks a connection routine by type and then either starts SCADA
' monitoring or enables the polling timer.
Imports DT_Logo.D2XX
Imports AquaGauge.GaugeControl
Imports System.Management
Imports WMPLib

Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Namespace D9001D
    Partial Public Class MainFrm_GB500
        Inherits System.Windows.Forms.Form

#Region "  Function  "

        ''' <summary>
        ''' Returns the name shown for one input. It parses the input's raw configuration word
        ''' through ParseInputData and uses the InpFunc field to pick the name source. The mapping
        ''' from input number to string block is the same as in DigitalInputNames.
        ''' </summary>
        Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
            Dim Dinpar As UShort
            Dim Dpin As INDataPars
            Dim Dno As String = ""

            Dinpar = CnfgIOPrm.DigINParam(InputNumber)
            Dpin = ParseInputData(Dinpar)
            ' A function code of zero selects the per-input string; any other code selects the
            ' shared default text for that function.
            If Dpin.InpFunc = 0 Then
                ' Inputs 0–11 read the first string block, 12–23 the second, 24–35 the third and
                ' 36–43 the fourth. A number outside 0..43 matches no case and returns the empty
                ' string.
                Select Case InputNumber
                    Case 0 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
                    Case 1 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
                    Case 2 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
                    Case 3 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
                    Case 4 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
                    Case 5 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
                    Case 6 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
                    Case 7 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
                    Case 8 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
                    Case 9 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
                    Case 10 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
                    Case 11 : Dno = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
                    Case 12 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
                    Case 13 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
                    Case 14 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
                    Case 15 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
                    Case 16 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
                    Case 17 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
                    Case 18 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
                    Case 19 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
                    Case 20 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
                    Case 21 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
                    Case 22 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
                    Case 23 : Dno = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
                    Case 24 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
                    Case 25 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
                    Case 26 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
                    Case 27 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
                    Case 28 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
                    Case 29 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
                    Case 30 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
                    Case 31 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
                    Case 32 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
                    Case 33 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
                    Case 34 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
                    Case 35 : Dno = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
                    Case 36 : Dno = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
                    Case 37 : Dno = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
                    Case 38 : Dno = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
                    Case 39 : Dno = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
                    Case 40 : Dno = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
                    Case 41 : Dno = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
                    Case 42 : Dno = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
                    Case 43 : Dno = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
                End Select
            Else
                ' Dno is still empty here, so the append acts as a plain assignment of the trimmed
                ' default text indexed by the function code.
                Dno &= ModBusRam.DigINDefStr(Dpin.InpFunc).ToString.Trim
            End If

            Return Dno
        End Function

        ''' <summary>
        ''' Always returns 1. Its real effect is a side effect: it copies setting register 11 from
        ''' the program parameters into the SIM PIN masked text box.
        ''' </summary>
        Public Function InitGSMPinNumber() As Byte
            InitGSMPinNumber = 1
            MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString
        End Function

        ''' <summary>
        ''' Copies six of the genset multi-load parameters into their TrackBar and NumericUpDown
        ''' pairs, using indices 0, 1, 7, 8, 9 and 10; indices 2 to 6 are not read here. Each stored
        ''' value must lie inside both controls' Minimum and Maximum. Otherwise setting Value raises
        ''' ArgumentOutOfRangeException and the remaining pairs are left unloaded.
        ''' </summary>
        Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
            'Substraction Load
            trcBrCntrl_MultiLoadSubstraction.Value = MBVariable.GensetMultiLoadParameters(0)
            NumUpDwn_MultiLoadSubstract.Value = MBVariable.GensetMultiLoadParameters(0)

            'Add Load
            trcBrCntrl_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)
            NumUpDwn_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)

            'substract start
            trcBrCntrl_MultiLoadSubstractionStart.Value = MBVariable.GensetMultiLoadParameters(7)
            NumUpDwn_MultiLoadSubstractionStart.Value = MBVariable.GensetMultiLoadParameters(7)

            'substract wait
            trcBrCntrl_MultiLoadSubstractionWait.Value = MBVariable.GensetMultiLoadParameters(8)
            NumUpDwn_MultiLoadSubstractionWait.Value = MBVariable.GensetMultiLoadParameters(8)

            'add start
            trcBrCntrl_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)
            NumUpDwn_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)

            'add wait
            trcBrCntrl_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)
            NumUpDwn_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)
        End Sub

        ''' <summary>
        ''' Turns an event record code into readable text. Codes that stand for a digital input get
        ''' the input's name or function text; any other code gets an alarm description. Unlike
        ''' CheckDigitalInputScadaName, the per-input name is fetched through DigitalInputNames.
        ''' </summary>
        Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
            Dim Dinpar As UShort
            Dim Dpin As INDataPars
            Dim btTmp_IsDigitalInputText As Boolean = False
            Dim tmpInputNo As Integer = 0

            ' The result starts empty, so the later appends produce exactly one string.
            EventRecordsInputFunctionTest = ""

            ' Record codes 0..43 name an input directly. Codes 256..299 and 512..555 name inputs
            ' 0..43 after subtracting 256 or 512, e.g. 300 is not an input but 299 is input 43.
            If tmpRecordCode < 44 Then
                btTmp_IsDigitalInputText = True
                tmpInputNo = tmpRecordCode
            ElseIf tmpRecordCode >= 256 And tmpRecordCode < 300 Then
                btTmp_IsDigitalInputText = True
                tmpInputNo = tmpRecordCode - 256
            ElseIf tmpRecordCode >= 512 And tmpRecordCode < 556 Then
                btTmp_IsDigitalInputText = True
                tmpInputNo = tmpRecordCode - 512
            End If

            ' For input codes the name source follows the parsed function of the mapped input, as
            ' in CheckDigitalInputScadaName.
            If btTmp_IsDigitalInputText Then
                Dinpar = CnfgIOPrm.DigINParam(tmpInputNo)
                Dpin = ParseInputData(Dinpar)
                If Dpin.InpFunc = 0 Then
                    EventRecordsInputFunctionTest &= DigitalInputNames(tmpInputNo)
                Else
                    EventRecordsInputFunctionTest &= ModBusRam.DigINDefStr(Dpin.InpFunc).ToString.Trim
                End If
            Else
                ' The alarm table is indexed by the low eight bits of the code. For example, 300
                ' gives index 44 and 770 gives index 2 (770 − 3×256), so codes 256 apart share one
                ' description.
                EventRecordsInputFunctionTest &= ModBusRam.AlarmDefStr(tmpRecordCode Mod 256).Trim
            End If

        End Function

        ''' <summary>
        ''' Gives the name or function text of one input number, by the same rule as the input
        ''' branch of EventRecordsInputFunctionTest. If any step throws, the exception is swallowed
        ''' and nothing is assigned, so the caller receives Nothing rather than an empty string.
        ''' </summary>
        Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
            Dim Dpin As INDataPars
            Dim Dinpar As UShort
            Try

                Dim btTmp_IsDigitalInputText As Boolean = False
                Dim tmpRecordCode As Integer = 0
                Dim _tmpStr As String = ""

                'Find function name of input no. 'tmpInputNo'
                Dinpar = CnfgIOPrm.DigINParam(tmpInputNo)
                Dpin = ParseInputData(Dinpar)
                If Dpin.InpFunc = 0 Then
                    _tmpStr &= DigitalInputNames(tmpInputNo)
                Else
                    _tmpStr &= ModBusRam.DigINDefStr(Dpin.InpFunc).ToString.Trim
                End If

                Return _tmpStr
            Catch ex As System.Exception
                ' The condition is the constant False, so the message box is never shown and the
                ' failure passes silently.
                If False Then
                    MsgBox("FindScadaInputAlarm() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                End If
            End Try
        End Function

        ''' <summary>
        ''' Maps an input number 0..43 to its stored name string, converted by ComFunc.ChrToStr,
        ''' with twelve inputs per string block and eight in the fourth block. Any other number
        ''' leaves the empty default from the first assignment.
        ''' </summary>
        Private Function DigitalInputNames(ByVal InputNo As Integer) As String

            DigitalInputNames = ""

            Select Case InputNo
                Case 0 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43 : DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
        End Function

#End Region

#Region "  Sub  "

        ''' <summary>
        ''' Prepares one synchronization setting pair. The TrackBar always works on the raw integer,
        ''' while the NumericUpDown shows it scaled by the display type. For example, BX01 with min
        ''' 0, max 500 and default 250 gives a numeric range of 0.0 to 50.0, value 25.0 and step
        ''' 0.1; BX10 with the same inputs gives 0 to 5000, value 2500 and step 10. A display type
        ''' not listed here leaves the NumericUpDown as it was.
        ''' </summary>
        Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, _
                                                            ByRef nmUpDown As NumericUpDown, _
                                                            ByVal minVal As Integer, _
                                                            ByVal maxVal As Integer, _
                                                            ByVal defVal As Integer, _
                                                            ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)

            ' Limits are set before Value so that defVal is checked against the new range. A
            ' default outside minVal..maxVal raises ArgumentOutOfRangeException.
            trcBar.Minimum = minVal
            trcBar.Maximum = maxVal
            trcBar.Value = defVal

            Select Case DisplayType
                Case ModBusRam.D700SynchronizationDisplayType.BX1
                    nmUpDown.DecimalPlaces = 0
                    nmUpDown.Minimum = minVal
                    nmUpDown.Maximum = maxVal
                    nmUpDown.Value = defVal
                    nmUpDown.Increment = 1
                Case ModBusRam.D700SynchronizationDisplayType.BX01
                    nmUpDown.DecimalPlaces = 1
                    ' Dividing by the Decimal literal 10D keeps the result an exact Decimal, so
                    ' 255 becomes exactly 25.5 with no floating-point rounding.
                    nmUpDown.Minimum = minVal / 10D
                    nmUpDown.Maximum = maxVal / 10D
                    nmUpDown.Value = defVal / 10D
                    nmUpDown.Increment = 0.1D
                Case ModBusRam.D700SynchronizationDisplayType.BX001
                    nmUpDown.DecimalPlaces = 2
                    nmUpDown.Minimum = minVal / 100D
                    nmUpDown.Maximum = maxVal / 100D
                    nmUpDown.Value = defVal / 100D
                    nmUpDown.Increment = 0.01D
                Case ModBusRam.D700SynchronizationDisplayType.BX0001
                    nmUpDown.DecimalPlaces = 3
                    nmUpDown.Minimum = minVal / 1000D
                    nmUpDown.Maximum = maxVal / 1000D
                    nmUpDown.Value = defVal / 1000D
                    nmUpDown.Increment = 0.001D
                Case ModBusRam.D700SynchronizationDisplayType.BX10
                    nmUpDown.DecimalPlaces = 0
                    nmUpDown.Minimum = minVal * 10D
                    nmUpDown.Maximum = maxVal * 10D
                    nmUpDown.Value = defVal * 10D
                    nmUpDown.Increment = 10
            End Select

        End Sub

        ''' <summary>
        ''' Writes a raw register value into a NumericUpDown and derives the scale from the
        ''' DecimalPlaces already set by Set_SynchronizationParamatersGUI_Object. For example, with
        ''' two decimal places a raw 1234 is shown as 12.34. Only 0, 1 and 2 decimal places are
        ''' handled; any other setting leaves the control unchanged.
        ''' </summary>
        Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As NumericUpDown, ByVal val As Integer)

            Select Case numUpDown.DecimalPlaces
                Case 0
                    numUpDown.Value = val
                Case 1
                    numUpDown.Value = val / 10D
                Case 2
                    numUpDown.Value = val / 100D
            End Select

        End Sub

        ''' <summary>
        ''' Converts a displayed value back to the TrackBar's raw integer; for example, 12.34 with
        ''' two decimal places gives 1234. CInt rounds to the nearest integer with ties to even, so
        ''' 12.345 with two places becomes 1234. The result must fit the TrackBar's range or the
        ''' assignment throws.
        ''' </summary>
        Private Sub SetTrackBar_SynchronizationValue(ByRef trcBar As TrackBar, ByVal val As Double, ByVal decimalSpaces As Integer)

            Select Case decimalSpaces
                Case 0
                    trcBar.Value = CInt(val)
                Case 1
                    trcBar.Value = CInt(10 * val)
                Case 2
                    trcBar.Value = CInt(100 * val)
            End Select
        End Sub

#End Region

#Region "  Events  "

        ''' <summary>
        ''' The numeric control is updated only while events are enabled. Its own ValueChanged
        ''' handler then writes the TrackBar again, and the chain ends there because a Value
        ''' assigned in code does not raise Scroll.
        ''' </summary>
        Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
            If MBVariable.AllEvntEnb Then
                nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
            End If
        End Sub

        Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
            If MBVariable.AllEvntEnb Then
                TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = CInt(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
            End If
        End Sub

        ''' <summary>
        ''' The TrackBar holds tenths of a volt, so a position of 2300 shows as 230.0. The limit
        ''' labels and displayed values are recomputed because they depend on the nominal voltage.
        ''' </summary>
        Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
            If MBVariable.AllEvntEnb Then
                NumUpDwn_Cnfg_GnNomVlt3.Value = TrckBr_Cnfg_GnNomVlt3.Value / 10D
                GensVoltLimLblSet(255)
                MainsVoltLimLblSet(255)
                RfrshDisplydVal()
            End If
        End Sub

        Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
            If MBVariable.AllEvntEnb Then
                ' Setting the phase-to-phase control raises its ValueChanged handler, which writes
                ' a value derived from it back into this control. The exchange stops once a write
                ' no longer changes a control's value, because NumericUpDown raises ValueChanged
                ' only on an actual change.
                TrckBr_Cnfg_GnNomVlt3.Value = CInt(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
                NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDbl(NumUpDwn_Cnfg_GnNomVlt3.Value) * CoefPhNTPhPh

                GensVoltLimLblSet(255)
                MainsVoltLimLblSet(255)
                RfrshDisplydVal()
            End If
        End Sub

        Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged
            If MBVariable.AllEvntEnb Then
                ' Tenths again: 400.0 V moves the TrackBar to 4000.
                TrckBr_Cnfg_GnNomVltPhPh3.Value = CInt(NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10)

                'Phase-To-Phase Voltage --> Phase Voltage
                'Phase Voltage = Phase-To-Phase Voltage / 1'732
                Dim GnNomVltVal As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D

                ' The derived value is clamped to the phase-neutral control's limits, because
                ' assigning a Value outside Minimum..Maximum throws. For example, 400 / 1.732 ≈
                ' 230.95 passes through unchanged if it lies inside the range.
                If GnNomVltVal < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then _
                    GnNomVltVal = NumUpDwn_Cnfg_GnNomVlt3.Minimum

                If GnNomVltVal > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then _
                    GnNomVltVal = NumUpDwn_Cnfg_GnNomVlt3.Maximum

                NumUpDwn_Cnfg_GnNomVlt3.Value = GnNomVltVal
            End If
        End Sub

        ''' <summary>
        ''' Only the phase-to-phase control is updated here. The phase-neutral control follows
        ''' through that control's ValueChanged handler.
        ''' </summary>
        Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
            If MBVariable.AllEvntEnb Then
                NumUpDwn_Cnfg_GnNomVltPhPh3.Value = TrckBr_Cnfg_GnNomVltPhPh3.Value / 10D
            End If
        End Sub

        ''' <summary>
        ''' Frequency is also kept in tenths, so a TrackBar position of 500 shows as 50.0. The
        ''' frequency limit labels are refreshed because they depend on the nominal frequency.
        ''' </summary>
        Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
            If MBVariable.AllEvntEnb Then

                NumUpDwn_Cnfg_GnNomFrq3.Value = TrckBr_Cnfg_GnNomFrq3.Value / 10D
                GensFrqLimLblSet(255)
                MainsFrqLimLblSet(255)
            End If
        End Sub

        Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
            If MBVariable.AllEvntEnb Then
                ' Multiplying by 10 undoes the Scroll handler's scaling. CInt rounds any extra
                ' digits to the nearest tenth step.
                TrckBr_Cnfg_GnNomFrq3.Value = CInt(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)

                GensFrqLimLblSet(255)
                MainsFrqLimLblSet(255)
            End If
        End Sub

        ''' <summary>
        ''' Overcurrent uses a one-to-one scale between the TrackBar and the numeric control.
        ''' </summary>
        Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
            If MBVariable.AllEvntEnb Then
                NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value
            End If
        End Sub

        Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
            If MBVariable.AllEvntEnb Then
                TrckBr_Cnfg_GnOvrCur3.Value = CInt(NumUpDwn_Cnfg_GnOvrCur3.Value)
            End If
        End Sub

        ''' <summary>
        ''' Picks the CT secondary rating from the check box: 1 when checked and 5 when unchecked.
        ''' This handler does not test AllEvntEnb, so it also runs when the check box is changed in
        ''' code. Any exception is swallowed because the message box sits behind a constant False
        ''' condition.
        ''' </summary>
        Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged

            Try
                If ChckBx_Cnfg_CTSec.Checked Then
                    SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)

                Else
                    SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
                End If

            Catch ex As System.Exception
                If False Then
                    MessageBox.Show("MainFrm_D500/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & ControlChars.NewLine & _
                                    ex.Message, _
                                    MBVariable.MsgBxPrgTitleStr, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
        End Sub

        Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
            If MBVariable.AllEvntEnb Then
                TrckBr_Cnfg_IdlSpdStop_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
                TrckBr_Cnfg_IdlSpdStop_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
            End If
        End Sub

        ''' <summary>
        ''' Unlike the other Scroll handlers, this one copies the value without testing AllEvntEnb.
        ''' When events are enabled, the numeric control's ValueChanged then sets the TrackBar back
        ''' to the same position.
        ''' </summary>
        Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
            NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value
        End Sub
#End Region

#Region "  Remote Service Connection  "

        ''' <summary>
        ''' Dispatches on the connection type: 1 TCP, 2 SCADA, 3 USB and 4 serial. Any other type
        ''' runs no connection routine, but the status checks below still run. Nothing further
        ''' happens unless MBVariable.ConnectStatus is set. When monitoring is cancelled, SCADA mode
        ''' starts; otherwise the polling timer is enabled.
        ''' </summary>
        Public Sub Remote_Connect()

            Select Case MBVariable.ConnectionDataPack.ConnectionType

                Case 1 'TCP
                    Remote_TCP_Connect()

                Case 3 'USB
                    Remote_USB_Connect()

                Case 2 'Scada
                    Remote_Scada_Connect()

                Case 4 'Serial
                    Remote_Serial_Connect()
            End Select

            If MBVariable.ConnectStatus And MBVariable.ConnectionDataPack.CancelMonitoring Then
                ' FirstTimeDataReady is set by the TCP and SCADA routines on a live connection. In
                ' that case the read-from-device and read-from-file buttons are disabled before
                ' SCADA mode starts.
                If FirstTimeDataReady Then
                    Btn_RdFrmDev.Enabled = False  'button is disabled 
                    Btn_RdFrmFile.Enabled = False  ' button is disabled
                End If
                ScadaStart()
            ElseIf MBVariable.ConnectStatus And (Not MBVariable.ConnectionDataPack.CancelMonitoring) Then
                PollingTimer.Enabled = True
            End If
        End Sub

        ''' <summary>
        ''' Acts on the connection state already recorded in MBVariable.ConnectStatus. When
        ''' connected, it clears any pending request, records the connection type, marks first data
        ''' as ready and copies the CancelMonitoring choice for later use. It then accepts the
        ''' device only if the identity string from FindDevice contains one of the listed model
        ''' names.
        ''' </summary>
        Private Sub Remote_TCP_Connect()
            If MBVariable.ConnectStatus Then

                RequestPending = False
                ConnectType = 1
                FirstTimeDataReady = True
                bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

                Dim tmp As String = FindDevice()

                ' InStr returns the 1-based position of a match or 0, and Or on these integers is
                ' bitwise, so any non-zero position counts as a match. Substring matching also
                ' means a name such as "D500 MK2" already matches "D500".
                If InStr(tmp, "D300") Or InStr(tmp, "D500") Or _
                    InStr(tmp, "D700") Or InStr(tmp, "D302") Or _
                       InStr(tmp, "D200 MK2") Or InStr(tmp, "D500 Lite MK2") _
                        Or InStr(tmp, "GB500") Or InStr(tmp, "D600") Or InStr(tmp, "D500 MK2") Then
                    SetMainFrmBtn()

                    ' For a recognised device, the boot-mode menu, the Modbus address, the
                    ' Ethernet enable and the TCP port controls are locked so they cannot change
                    ' while connected, and the connection-type image at index 1 is shown.
                    BtMdTlStrpMnItm.Enabled = False
                    NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                    ChckBx_Cnfg_EthrntEnb.Enabled = False
                    NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                    TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
                Else
                    ' For an unrecognised device the main form buttons are cleared and no
                    ' connection image is shown, just as when the connection is down.
                    ClrMainFrmBtn()

                    TlStrpLbl_CnctType.BackgroundImage = Nothing
                End If

            Else

                ClrMainFrmBtn()

                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Performs the same steps and device check as Remote_TCP_Connect, including recording
        ''' connection type 1 and showing connection image 1. Only the connection type chosen in
        ''' Remote_Connect differs.
        ''' </summary>
        Private Sub Remote_Scada_Connect()
            If MBVariable.ConnectStatus Then

                RequestPending = False
                ConnectType = 1
                FirstTimeDataReady = True
                bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

                Dim tmp As String = FindDevice()

                If InStr(tmp, "D300") Or InStr(tmp, "D500") Or _
                     InStr(tmp, "D700") Or InStr(tmp, "D302") Or _
                        InStr(tmp, "D200 MK2") Or InStr(tmp, "D500 Lite MK2") _
                         Or InStr(tmp, "GB500") Or InStr(tmp, "D600") Or InStr(tmp, "D500 MK2") Then
                    SetMainFrmBtn()

                    BtMdTlStrpMnItm.Enabled = False
                    NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                    ChckBx_Cnfg_EthrntEnb.Enabled = False
                    NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                    TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
                Else
                    ClrMainFrmBtn()

                    TlStrpLbl_CnctType.BackgroundImage = Nothing
                End If

            Else

                ClrMainFrmBtn()

                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        End Sub
#End Region

    End Class
End Namespace
