' Resolves display names for the 44 digital inputs and for event record codes, keeps paired slider
' and number-box controls in step, and sets up the form after a remote link opens. A name comes
' from the input's configuration word as parsed by ParseInputData: function 0 picks the user text
' from four string parameter blocks, and any other function picks fixed text from
' ModBusRam.DigINDefStr. Remote_Connect runs one per-transport routine, which sets RequestPending,
' ConnectType, FirstTimeDataReady and bool_ScadaDataCancel, calls FindDevice and enables or clears
' the device buttons; only then does it start ScadaStart or PollingTimer. Most control handlers
' act only while MBVariable.AllEvntEnb is True.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Net.Sockets
Imports System.Management
Imports System.String

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the name shown for digital input InputNumber (0 to 43): the user-entered text when
    ''' the parsed input function is 0, otherwise the predefined text for that function. With
    ''' function 0 and a number outside 0 to 43 no Case matches and the result is the empty string.
    ''' This Select repeats the mapping in DigitalInputNames, so a change to the string blocks must
    ''' be made in both.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        Dim tmpCnfgInpPrm1 As UShort

        Dim Str As String = ""
        Dim tmpINParam1 As INDataPars

        tmpCnfgInpPrm1 = CnfgIOPrm.DigINParam(InputNumber)
        tmpINParam1 = ParseInputData(tmpCnfgInpPrm1)

        If tmpINParam1.InpFunc = 0 Then
            'check EEPROM variable is set as "Not Configed", user name should be chosen
            Select Case InputNumber
                ' The 44 names are split over four blocks: CnfgInStr1Prm holds inputs 0 to 11,
                ' CnfgInStr2Prm 12 to 23, CnfgInStr3Prm 24 to 35 and CnfgInStr4Prm 36 to 43. Field
                ' numbers are one-based, so input 0 reads DigIN01Str.
                Case 0
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
        Else
            ' Str is still empty here, so the result is just the trimmed table entry indexed by
            ' the function code itself; for example function 5 reads DigINDefStr(5).
            Str = Str & ModBusRam.DigINDefStr(tmpINParam1.InpFunc).ToString.Trim
        End If

        Return Str
    End Function

    ''' <summary>
    ''' Always returns 1; its real work is showing the SIM PIN stored in CnfgPrgPrm.SRegParam(11) in
    ''' the masked text box as decimal text.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte

        InitGSMPinNumber = 1

        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString

    End Function
    ''' <summary>
    ''' Copies six of the stored multi-load values into their track bar and number box pairs:
    ''' indices 0 and 1 for subtract and add, 7 and 8 for subtract start and wait, 9 and 10 for add
    ''' start and wait. Indices 2 to 6 are not shown on these controls.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
        '---------------------------------------------

        trcBrCntrl_MultiLoadSubstraction.Value = MBVariable.GensetMultiLoadParameters(0)
        ' Like the track bar above, the box takes the raw stored value unscaled, so the value must
        ' lie within each control's Minimum and Maximum; TrackBar and NumericUpDown throw
        ' ArgumentOutOfRangeException otherwise.
        NumUpDwn_MultiLoadSubstract.Value = MBVariable.GensetMultiLoadParameters(0)

        trcBrCntrl_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)
        NumUpDwn_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)

        trcBrCntrl_MultiLoadSubstractionStart.Value = MBVariable.GensetMultiLoadParameters(7)
        NumUpDwn_MultiLoadSubstractionStart.Value = MBVariable.GensetMultiLoadParameters(7)

        trcBrCntrl_MultiLoadSubstractionWait.Value = MBVariable.GensetMultiLoadParameters(8)
        NumUpDwn_MultiLoadSubstractionWait.Value = MBVariable.GensetMultiLoadParameters(8)

        trcBrCntrl_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)
        NumUpDwn_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)

        trcBrCntrl_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)
        NumUpDwn_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)

    End Sub
    ''' <summary>
    ''' Returns the text for an event record code. For codes in the digital-input blocks it applies
    ''' the same function-0 rule as CheckDigitalInputScadaName, reading user text through
    ''' DigitalInputNames; all other codes become alarm texts.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim tmpCnfgInpPrm1 As UShort

        Dim isDigInput As Boolean = False
        Dim tmpINParam1 As INDataPars
        Dim tmpInputInt As Integer = 0
        Dim Str As String = ""
        ' Record codes map to digital inputs in three blocks: below 44 directly, 256..299 minus
        ' 256, and 512..555 minus 512, e.g. 260 is input 4. Any other code, such as 300, is looked
        ' up in AlarmDefStr by code Mod 256, here 44.
        If tmpRecordCode < 44 Then
            ' Any code below 44, including a negative one, is used unchanged as the input index.
            isDigInput = True
            tmpInputInt = tmpRecordCode
        ElseIf tmpRecordCode > 255 And tmpRecordCode < 255 + 45 Then
            isDigInput = True
            tmpInputInt = tmpRecordCode - 256
        ElseIf tmpRecordCode >= 512 And tmpRecordCode < 512 + 44 Then
            ' Third block, 512 to 555, again 44 inputs; code 555 maps to input 43.
            isDigInput = True
            tmpInputInt = tmpRecordCode - 512
        End If
        If isDigInput Then
            tmpCnfgInpPrm1 = CnfgIOPrm.DigINParam(tmpInputInt)
            tmpINParam1 = ParseInputData(tmpCnfgInpPrm1)
            If tmpINParam1.InpFunc = 0 Then
                Str = Str & DigitalInputNames(tmpInputInt)
            Else
                Str = Str & ModBusRam.DigINDefStr(tmpINParam1.InpFunc).ToString.Trim
            End If
        Else
            ' Codes 44 to 255 index AlarmDefStr directly, while 300 to 511 and 556 upward wrap by
            ' Mod 256. For example, 600 Mod 256 is 88, so code 600 shows the same text as code 88.
            Str = Str & ModBusRam.AlarmDefStr(tmpRecordCode Mod 256).Trim
        End If
        Return Str
    End Function

    ''' <summary>
    ''' Performs the same name lookup as CheckDigitalInputScadaName, reading user names through
    ''' DigitalInputNames. Any exception is caught, and the function then returns Nothing rather
    ''' than an empty string, so callers that append or compare the result must allow for Nothing.
    ''' The message box appears only when bool_PrintExceptions is True.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String

        Try

            Dim tmpCnfgInpPrm1 As UShort
            Dim IsScadaAlarm As Boolean = False
            Dim tmpINParam1 As INDataPars
            Dim tmpInputInt As Integer = 0
            Dim scadaRecordStr As String = ""
            tmpCnfgInpPrm1 = CnfgIOPrm.DigINParam(tmpInputNo)
            tmpINParam1 = ParseInputData(tmpCnfgInpPrm1)
            If tmpINParam1.InpFunc = 0 Then
                'check EEPROM variable is set as "Not Configed", user name should be chosen
                scadaRecordStr = scadaRecordStr & DigitalInputNames(tmpInputNo)
            Else
                ' A nonzero function code overrides any user-entered name for this input.
                scadaRecordStr = scadaRecordStr & ModBusRam.DigINDefStr(tmpINParam1.InpFunc).ToString.Trim
            End If

            Return scadaRecordStr

        Catch ex As Exception
            If (bool_PrintExceptions) Then
                MsgBox("FindScadaInputAlarm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reads the user-entered name for InputNo from the string block fields, converting each stored
    ''' field with ComFunc.ChrToStr. An index outside 0 to 43 matches no Case and returns the empty
    ''' string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim Str As String = ""

        ' For example, InputNo 30 lies in 24 to 35, so it reads the third block, and because names
        ' are one-based it reads DigIN31Str.
        Select Case InputNo
            Case 0
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                Str = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                Str = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                Str = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                Str = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
        End Select

        Return Str
    End Function
    ''' <summary>
    ''' Scroll is raised when the user moves the slider, not when code assigns Value, so the
    ''' ValueChanged handler's write back to the track bar does not raise this event again.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll

        If MBVariable.AllEvntEnb Then

            nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value

        End If

    End Sub
    ''' <summary>
    ''' Convert.ToInt32 on a Decimal rounds half to even, so a box value of 2.5 moves the slider to
    ''' 2 and 3.5 moves it to 4. The slider range must cover the box range, or the assignment
    ''' throws.
    ''' </summary>
    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged

        If MBVariable.AllEvntEnb Then

            TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = Convert.ToInt32(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)

        End If

    End Sub

    ''' <summary>
    ''' The slider holds tenths of a volt, and CDec makes the division Decimal, so position 2305
    ''' sets the box to exactly 230.5. When the value changes, assigning the box raises its
    ''' ValueChanged, which repeats the label and refresh calls and also updates the phase-phase
    ''' box.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll

        If MBVariable.AllEvntEnb Then

            '--------------------------------------------------------------
            ' track bars are always integers
            '--------------------------------------------------------------
            NumUpDwn_Cnfg_GnNomVlt3.Value = CDec(TrckBr_Cnfg_GnNomVlt3.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)

            RfrshDisplydVal()

        End If

    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged

        If MBVariable.AllEvntEnb Then

            ' Box value times 10 gives the slider position, rounded half to even: 230.55 becomes
            ' 2305.5 and then 2306.
            TrckBr_Cnfg_GnNomVlt3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVlt3.Value * 10)

            ' The phase-phase box is derived by multiplying by CoefPhNTPhPh. Setting it raises
            ' that box's ValueChanged, which moves its own slider and writes a phase-neutral value
            ' back into this box, computed as the phase-phase value divided by 1.732.
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * CoefPhNTPhPh

            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)

            RfrshDisplydVal()

        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged
        '--------------------------------------------------------------
        'When the user enters the nominal Phph voltage, the nominal Ph voltage
        'is derived from it and kept within the limits of its control.
        '--------------------------------------------------------------

        If MBVariable.AllEvntEnb Then

            ' The phase-phase slider also holds tenths, so 400.0 puts it at 4000.
            TrckBr_Cnfg_GnNomVltPhPh3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10)

            '--------------------------------------------------------------
            ' track bars are always integers
            '--------------------------------------------------------------
            Dim NomVolt3 As Decimal = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D
            ' For example, 400.0 divided by 1.732 is about 230.95. Clamping is needed because
            ' assigning a NumericUpDown a Value outside Minimum to Maximum throws
            ' ArgumentOutOfRangeException, so an extreme phase-phase entry pins the phase-neutral
            ' box to its nearest limit instead.
            If NomVolt3 < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then NomVolt3 = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            If NomVolt3 > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then NomVolt3 = NumUpDwn_Cnfg_GnNomVlt3.Maximum

            NumUpDwn_Cnfg_GnNomVlt3.Value = NomVolt3
        End If

    End Sub
    ''' <summary>
    ''' Slider position 4000 gives 400.0. The box's ValueChanged then derives and clamps the
    ''' phase-neutral value, whose own handler redraws the limit labels.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll

        If MBVariable.AllEvntEnb Then

            '--------------------------------------------------------------
            ' track bars are always integers
            '--------------------------------------------------------------
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh3.Value) / 10

        End If

    End Sub

    ''' <summary>
    ''' The frequency slider holds tenths: position 500 sets the box to 50.0. The limit labels are
    ''' updated here and again by the box's ValueChanged when the value changes.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll

        If MBVariable.AllEvntEnb Then

            NumUpDwn_Cnfg_GnNomFrq3.Value = CDec(TrckBr_Cnfg_GnNomFrq3.Value) / 10

            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
            '--------------------------------------------------------
        End If

    End Sub
    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged

        If MBVariable.AllEvntEnb Then

            ' Box to slider at ten per unit, so 50.0 gives 500, with Decimal rounding half to
            ' even.
            TrckBr_Cnfg_GnNomFrq3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnNomFrq3.Value * 10)

            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)

        End If

    End Sub

    ''' <summary>
    ''' Over-current uses a one-to-one scale with no tenths, unlike the voltage and frequency pairs.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll

        If MBVariable.AllEvntEnb Then

            NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value

        End If

    End Sub
    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged

        If MBVariable.AllEvntEnb Then

            'Rounding to integer
            TrckBr_Cnfg_GnOvrCur3.Value = Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur3.Value)

        End If

    End Sub

    ''' <summary>
    ''' Sets the CT secondary box to 1 when checked and 5 when unchecked, through SetNumUpDwnValue.
    ''' Unlike the slider handlers it is not gated by AllEvntEnb, so it also runs when code changes
    ''' the check box. Any exception is swallowed and shown only when bool_PrintExceptions is True.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        '-----------------------------------
        Try
            If ChckBx_Cnfg_CTSec.Checked Then

                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)

            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If

        Catch ex As Exception
            If (bool_PrintExceptions) Then
                MessageBox.Show("MainFrm_D500/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & ControlChars.NewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The idle-speed stop timer pair is one-to-one; the box value is rounded half to even for the
    ''' slider.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged

        If MBVariable.AllEvntEnb Then

            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)

            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = Convert.ToInt32(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)

        End If

    End Sub
    ''' <summary>
    ''' Not gated by AllEvntEnb. Since Scroll comes only from the user, this runs on each slider
    ''' movement, and the box's ValueChanged then sets the slider back to the same value.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll

        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value

    End Sub

    ''' <summary>
    ''' Public entry point after a connection attempt. The type codes are 1 TCP, 2 SCADA, 3 USB and
    ''' 4 serial; any other code runs no transport routine, but the status check below still runs on
    ''' the current flags.
    ''' </summary>
    Public Sub Remote_Connect()
        '----------------------------------
        ' Select Connection Type
        '----------------------------------
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            Case 1
                '------------------------------------
                ' 1. TCP
                '------------------------------------
                Remote_TCP_Connect()
            Case 3
                '------------------------------------
                ' 3. USB
                '------------------------------------
                Remote_USB_Connect()
            Case 2
                '-----------------------------------
                ' 2. SCADA
                '-----------------------------------
                Remote_Scada_Connect()
            Case 4
                '-----------------------------------
                ' 4. SERIAL
                '-----------------------------------
                Remote_Serial_Connect()
        End Select

        ' Only a connected status starts anything: with CancelMonitoring True the read buttons are
        ' disabled and ScadaStart runs, and with it False the polling timer is enabled instead.
        ' When not connected neither branch runs, and each of the four transport routines has
        ' already cleared the main buttons in that case.
        If MBVariable.ConnectStatus = True And MBVariable.ConnectionDataPack.CancelMonitoring = True Then
            ' disable read from file button
            If FirstTimeDataReady Then
                ' The If above passes after any of codes 1 to 4, since each transport routine sets
                ' FirstTimeDataReady True when connected.
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf MBVariable.ConnectStatus = True And MBVariable.ConnectionDataPack.CancelMonitoring = False Then
            PollingTimer.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' On a connected status this clears RequestPending, records ConnectType 1 and copies
    ''' CancelMonitoring into bool_ScadaDataCancel before asking FindDevice which model answered.
    ''' BtMdTlStrpMnItm and the Modbus address box stay disabled for this transport.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        '----------------------
        ' Remote TCP Connection
        '----------------------
        If MBVariable.ConnectStatus Then
            Dim str As String
            RequestPending = False
            ConnectType = 1   ' TCP Connect
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

            str = FindDevice()
            ' InStr returns the 1-based position or 0, and Or on these integers is bitwise:
            ' positions 0 and 5 give 5, which counts as True. The test therefore passes when any
            ' of the four model strings occurs anywhere in the reply.
            If InStr(str, "D300") Or InStr(str, "D500") Or InStr(str, "D700") Or InStr(str, "D501") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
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
    ''' <summary>
    ''' Takes the same steps with the same results as Remote_TCP_Connect, including ConnectType 1
    ''' and connection icon CnctTypImg(1); only the dispatch code, 2, differs.
    ''' </summary>
    Private Sub Remote_Scada_Connect()
        '----------------------
        ' Remote SCADA Connection
        '----------------------
        If MBVariable.ConnectStatus Then
            Dim str As String
            RequestPending = False
            ConnectType = 1   ' TCP Connect
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

            str = FindDevice()

            If InStr(str, "D300") Or InStr(str, "D500") Or InStr(str, "D700") Or InStr(str, "D501") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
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

    ''' <summary>
    ''' Same as the TCP routine except that ConnectType is 5; the icon is still CnctTypImg(1).
    ''' </summary>
    Private Sub Remote_WebScada_Connect()
        '----------------------
        ' Remote WebSCADA Connection
        '----------------------
        If MBVariable.ConnectStatus Then
            Dim str As String
            RequestPending = False
            ConnectType = 5   ' WebScada Connect
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

            str = FindDevice()

            If InStr(str, "D300") Or InStr(str, "D500") Or InStr(str, "D700") Or InStr(str, "D501") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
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

    ''' <summary>
    ''' Records ConnectType 2 and shows icon CnctTypImg(2). It is the only transport routine here
    ''' that enables BtMdTlStrpMnItm on a recognized device.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        Dim str As String
        If MBVariable.ConnectStatus Then
            '-----------------------------------
            ' Connection
            '-----------------------------------
            RequestPending = False
            ConnectType = 2   ' USB
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

            str = FindDevice()

            If InStr(str, "D300") Or InStr(str, "D500") Or InStr(str, "D700") Or InStr(str, "D501") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If

        Else
            '-----------------------------------
            ' DisConnection
            '-----------------------------------
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Port name, baud rate and parity are copied from MBSerPort before the status test, so they
    ''' and the other shared flags are written even when the link is down. ConnectType 0 marks
    ''' serial.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        '--------------------------------------
        ' Serial Remote Connect
        '--------------------------------------
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = CInt(MBSerPort.Parity)
        RequestPending = False
        ConnectType = 0   ' Serial
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

        If MBVariable.ConnectStatus Then
            Dim str As String
            str = FindDevice()
            ' A recognized device locks the RS485 enable, baud and Modbus address controls while
            ' connected. An unrecognized reply unlocks them, but a failed connection leaves them
            ' as they were.
            If InStr(str, "D300") Or InStr(str, "D500") Or InStr(str, "D700") Or InStr(str, "D501") Then
                ChckBx_Cnfg_Rs485Enb.Enabled = False
                CmbBx_Cnfg_Rs485_Baud.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                BtMdTlStrpMnItm.Enabled = False
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                ChckBx_Cnfg_Rs485Enb.Enabled = True
                CmbBx_Cnfg_Rs485_Baud.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else

            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Enables device reading and event reading. Btn_WrToDev is enabled only when DeviceIsWriteable
    ''' is True; otherwise it keeps its current state, because only ClrMainFrmBtn turns it off.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        '-----------------
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        If DeviceIsWriteable = True Then
            Btn_WrToDev.Enabled = True
        End If

        SetClrCntrsRstBtn(True)
    End Sub

    ''' <summary>
    ''' Disables every device action, the keyboard group and SimButEnb, and sets all three
    ''' connection status lights to PrgStsLedImg(0). Each transport routine calls it when the
    ''' connection is down or the device string is not recognized.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        '--------------------------------
        Btn_RdFrmDev.Enabled = False
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_WrToDev.Enabled = False

        BtMdTlStrpMnItm.Enabled = False
        SetClrCntrsRstBtn(False)

        GrpBx_Gnrl_KeyBrd.Enabled = False
        SimButEnb = False

        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

    End Sub
    ''' <summary>
    ''' Stops the polling timer that Remote_Connect enables when monitoring is not cancelled; if the
    ''' timer is already off, nothing happens.
    ''' </summary>
    Public Sub Form_StopPollTimer()

        If PollingTimer.Enabled = True Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If

    End Sub

End Class
End Namespace
