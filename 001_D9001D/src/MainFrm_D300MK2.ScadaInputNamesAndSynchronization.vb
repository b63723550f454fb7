' Supplies the configuration form with display names for digital inputs and event records, loads
' multi-load and synchronization parameters into paired track bar and numeric up-down controls,
' keeps those pairs in step through event handlers, and starts remote connections. A name comes
' from one of two sources, chosen by the function field that ParseInputData decodes: a zero
' function selects the user-entered text from four configuration string blocks, and any other
' value selects the predefined text in ModBusRam.DigINDefStr. Track bars hold raw integers, while
' numeric up-downs show the same value scaled by tenths, hundredths or tens, and each handler
' converts in one direction. Most handlers act only while the shared MBVariable.AllEvntEnb flag is
' True, so values written while it is False do not echo between controls. Remote_Connect
' dispatches on the connection type, then either starts SCADA processing or enables the polling
' timer, depending on CancelMonitoring.
Imports System.IO
Imports System.IO.Ports
Imports Microsoft.VisualBasic

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the display name of digital input InputNumber (0-based, 0 to 43). If the input has
    ''' no assigned function, the name is the user text from the configuration string blocks;
    ''' otherwise it is the predefined function text. An unassigned input outside 0 to 43 returns an
    ''' empty string because no case matches.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        Dim tmpDigInput As UShort
        Dim tmpDigInputData As INDataPars
        Dim tmpDigInputName As String = ""

        ' InputNumber indexes DigINParam directly, so an out-of-range number fails here before any
        ' name is looked up.
        tmpDigInput = CnfgIOPrm.DigINParam(InputNumber)
        tmpDigInputData = ParseInputData(tmpDigInput)

        ' An InpFunc of 0 means the input carries a user-entered name rather than a predefined
        ' function.
        If tmpDigInputData.InpFunc = 0 Then
            ' The names are split across four blocks: inputs 0 to 11 in CnfgInStr1Prm, 12 to 23 in
            ' CnfgInStr2Prm, 24 to 35 in CnfgInStr3Prm and 36 to 43 in CnfgInStr4Prm. For example,
            ' input 13 reads CnfgInStr2Prm.DigIN14Str.
            Select Case InputNumber

                Case 0
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    tmpDigInputName = ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    tmpDigInputName = ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    tmpDigInputName = ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    tmpDigInputName = ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    tmpDigInputName = ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    tmpDigInputName = ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    tmpDigInputName = ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    tmpDigInputName = ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    tmpDigInputName = ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    tmpDigInputName = ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    tmpDigInputName = ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
        Else
            ' InpFunc indexes the predefined text table, and the result is trimmed so padding from
            ' the fixed-width table does not reach the caller.
            tmpDigInputName = tmpDigInputName & ModBusRam.DigINDefStr(tmpDigInputData.InpFunc).ToString.Trim
        End If
        Return (tmpDigInputName)
    End Function

    ''' <summary>
    ''' Copies register 11 of the program parameters into the SIM PIN text box as decimal text. The
    ''' result is always 1, whatever that register holds.
    ''' </summary>
    Function _
        InitGSMPinNumber() _
        As _
        Byte
        Dim TmpRetVal As Byte = 1
        Me.MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString
        Return (TmpRetVal)
    End Function

#Region " Load...... "

    ''' <summary>
    ''' Moves six entries of MBVariable.GensetMultiLoadParameters into their track bar and numeric
    ''' up-down pairs: indices 0 and 1 for subtraction and addition, and 7 to 10 for the start and
    ''' wait settings. Indices 2 to 6 are not read here. Each value is assigned unchanged, so it
    ''' must already lie within both controls' ranges, or the assignment throws.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
        ' μεταφέρει τις παραμέτρους λειτουργίας των multiload καθώς
        ' και τις παραμέτρους που καποίουν να εκτελέσουν μεταγωγή 
        ' στα :
        'N/A
        'N/A
        'πρόσθεση φορτίου N
        'αφαίρεση φορτίου N

        Me.trcBrCntrl_MultiLoadSubstraction.Value = MBVariable.GensetMultiLoadParameters(0)
        ' The track bar is set first and the numeric up-down gets the same raw number with no
        ' scaling, so both show identical units.
        Me.NumUpDwn_MultiLoadSubstract.Value =
            CInt(MBVariable.GensetMultiLoadParameters(0))
        Me.trcBrCntrl_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)
        Me.NumUpDwn_MultiLoadAdd.Value =
            CInt(MBVariable.GensetMultiLoadParameters(1))

        ' Index 7 holds the subtraction start setting and index 8, below, holds the subtraction
        ' wait setting.
        Me.trcBrCntrl_MultiLoadSubstractionStart.Value =
            MBVariable.GensetMultiLoadParameters(7)
        Me.NumUpDwn_MultiLoadSubstractionStart.Value =
            CInt(MBVariable.GensetMultiLoadParameters(7))

        Me.trcBrCntrl_MultiLoadSubstractionWait.Value =
            MBVariable.GensetMultiLoadParameters(8)
        Me.NumUpDwn_MultiLoadSubstractionWait.Value =
            CInt(MBVariable.GensetMultiLoadParameters(8))

        ' Indices 9 and 10 are the addition counterparts of 7 and 8.
        Me.trcBrCntrl_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)
        Me.NumUpDwn_MultiLoadAddStart.Value =
            CInt(MBVariable.GensetMultiLoadParameters(9))

        Me.trcBrCntrl_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)
        Me.NumUpDwn_MultiLoadAddWait.Value =
            CInt(MBVariable.GensetMultiLoadParameters(10))

    End Sub

    ''' <summary>
    ''' Turns an event record code into display text. Three code ranges map to an input number and
    ''' yield that input's name; any other code yields alarm text indexed by the code's low byte.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim tmpDigInput As UShort
        Dim tmpDigInputData As INDataPars
        Dim tmpIsInput As Boolean = False
        Dim EventStr As String
        Dim tmpInputNo As Integer = 0

        EventStr = ""
        ' Codes 0 to &H2B map straight to inputs 0 to 43.
        If tmpRecordCode < &H2C Then
            tmpIsInput = True
            tmpInputNo = tmpRecordCode
        ElseIf (tmpRecordCode > &H100) And (tmpRecordCode < &H12C) Then
            tmpIsInput = True
            tmpInputNo = tmpRecordCode - &H100
        ElseIf (tmpRecordCode > &H200) And (tmpRecordCode < &H22C) Then
            tmpIsInput = True
            tmpInputNo = tmpRecordCode - &H200
        End If

        If tmpIsInput = True Then
            tmpDigInput = CnfgIOPrm.DigINParam(tmpInputNo)
            tmpDigInputData = ParseInputData(tmpDigInput)
            If tmpDigInputData.InpFunc = 0 Then
                ' The user-entered name comes through DigitalInputNames, which gives the same
                ' result as the block lookup in CheckDigitalInputScadaName.
                EventStr = EventStr & DigitalInputNames(tmpInputNo)
            Else
                EventStr = EventStr & ModBusRam.DigINDefStr(tmpDigInputData.InpFunc).ToString.Trim
            End If
        Else
            ' Non-input codes use only their low byte, so &H150 and &H250 both read
            ' AlarmDefStr(&H50), and &H100 reads AlarmDefStr(0).
            EventStr = EventStr & ModBusRam.AlarmDefStr(tmpRecordCode Mod &H100).Trim
        End If

        Return (EventStr)
    End Function

    ''' <summary>
    ''' Gives the same name as CheckDigitalInputScadaName for a 0-based input number, but wrapped in
    ''' a handler. On any exception, such as an out-of-range index into DigINParam, it returns
    ''' Nothing instead of a string. The message box appears only while DeBugIsOn is set, so callers
    ''' must be ready for Nothing.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Try
            Dim tmpDigInput As UShort
            Dim tmpDigInputData As INDataPars
            Dim tmpDigInputName As String
            Dim tmpIsInput As Boolean = False
            Dim tmpReturnValue As String
            Dim tmpTempNo As Integer = 0
            tmpIsInput = False
            tmpTempNo = 0

            tmpDigInputName = ""
            tmpDigInput = CnfgIOPrm.DigINParam(tmpInputNo)
            tmpDigInputData = ParseInputData(tmpDigInput)
            If tmpDigInputData.InpFunc = 0 Then
                ' The empty string is prefixed only by concatenation, so the result equals the
                ' looked-up name.
                tmpDigInputName = tmpDigInputName & DigitalInputNames(tmpInputNo)
            Else
                tmpDigInputName = tmpDigInputName & ModBusRam.DigINDefStr(tmpDigInputData.InpFunc).ToString.Trim
            End If
            tmpReturnValue = tmpDigInputName
            Return (tmpReturnValue)
        Catch ex As Exception
            If DeBugIsOn Then
                MsgBox("FindScadaInputAlarm() : ---> " & ex.Message, MsgBoxStyle.Information,
                    MBVariable.MsgBxPrgTitleStr)
            End If
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Maps a 0-based input number to its user-entered name using the same four-block split as
    ''' CheckDigitalInputScadaName: 12 names per block and 8 in the last. Numbers outside 0 to 43
    ''' return an empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim ReturnValue As String = ""

        Select Case InputNo

            Case 0 '"DigIN01Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1 '"DigIN02Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2 '"DigIN03Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3 '"DigIN04Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4 '"DigIN05Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5 '"DigIN06Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6 '"DigIN07Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7 '"DigIN08Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8 '"DigIN09Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9 '"DigIN10Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10 '"DigIN11Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11 '"DigIN12Str"
                ReturnValue = ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12 '"DigIN13Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13 '"DigIN14Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14 '"DigIN15Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15 '"DigIN16Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16 '"DigIN17Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17 '"DigIN18Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18 '"DigIN19Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19 '"DigIN20Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20 '"DigIN21Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21 '"DigIN22Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22 '"DigIN23Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23 '"DigIN24Str"
                ReturnValue = ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24 '"DigIN25Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25 '"DigIN26Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26 '"DigIN27Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27 '"DigIN28Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28 '"DigIN29Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29 '"DigIN30Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30 '"DigIN31Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31 '"DigIN32Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32 '"DigIN33Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33 '"DigIN34Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34 '"DigIN35Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35 '"DigIN36Str"
                ReturnValue = ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36 '"DigIN37Str"
                ReturnValue = ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37 '"DigIN38Str"
                ReturnValue = ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38 '"DigIN39Str"
                ReturnValue = ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39 '"DigIN40Str"
                ReturnValue = ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40 '"DigIN41Str"
                ReturnValue = ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41 '"DigIN42Str"
                ReturnValue = ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42 '"DigIN43Str"
                ReturnValue = ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43 '"DigIN44Str"
                ReturnValue = ChrToStr(CnfgInStr4Prm.DigIN44Str)

        End Select

        Return (ReturnValue)
    End Function

    ''' <summary>
    ''' Sets a track bar to the raw integer range and default, then configures the paired numeric
    ''' up-down to show the same quantities scaled by DisplayType. For example, BX01 with minVal 0,
    ''' maxVal 500 and defVal 230 shows 0.0 to 50.0 with 23.0 selected, in steps of 0.1. Any
    ''' DisplayType not listed leaves the numeric up-down untouched.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As System.Windows.Forms.TrackBar, ByRef nmUpDown As System.Windows.Forms.NumericUpDown, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        ' Minimum and Maximum are set before Value because a Value outside the current range
        ' throws, so defVal must lie between minVal and maxVal.
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal

        Select Case DisplayType

            ' BX1 shows the raw value unchanged.
            Case ModBusRam.D700SynchronizationDisplayType.BX1
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1D

            Case ModBusRam.D700SynchronizationDisplayType.BX01
                nmUpDown.DecimalPlaces = 1
                nmUpDown.Minimum = minVal / 10D
                nmUpDown.Maximum = maxVal / 10D
                nmUpDown.Value = defVal / 10D
                nmUpDown.Increment = 0.1D

            ' BX001 divides by 100; for example, raw 2315 is shown as 23.15.
            Case ModBusRam.D700SynchronizationDisplayType.BX001
                nmUpDown.DecimalPlaces = 2
                nmUpDown.Minimum = minVal / 100D
                nmUpDown.Maximum = maxVal / 100D
                nmUpDown.Value = defVal / 100D
                nmUpDown.Increment = 0.01D

            ' BX0001 divides by 1000 and shows three decimals.
            Case ModBusRam.D700SynchronizationDisplayType.BX0001
                nmUpDown.DecimalPlaces = 3
                nmUpDown.Minimum = minVal / 1000D
                nmUpDown.Maximum = maxVal / 1000D
                nmUpDown.Value = defVal / 1000D
                nmUpDown.Increment = 0.001D

            ' BX10 multiplies instead of dividing; for example, raw 5 is shown as 50, and the step
            ' becomes 10.
            Case ModBusRam.D700SynchronizationDisplayType.BX10
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal * 10D
                nmUpDown.Maximum = maxVal * 10D
                nmUpDown.Value = defVal * 10D
                nmUpDown.Increment = 10D
        End Select

    End Sub

    ''' <summary>
    ''' Writes a raw integer into a numeric up-down, using its DecimalPlaces to choose the divisor,
    ''' so the control must already be set up by Set_SynchronizationParamatersGUI_Object. For
    ''' example, 2315 with two decimals becomes 23.15. Controls with three decimals, or configured
    ''' as BX10, are left unchanged.
    ''' </summary>
    Private Sub SetNumUpDown_SynchronizationValue(ByRef numUpDown As System.Windows.Forms.NumericUpDown, ByVal val As Integer)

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
    ''' Reverses the numeric up-down scaling back into the track bar's raw integer. For example,
    ''' 23.15 with decimalSpaces 2 gives 2315. CInt rounds halves to even, and a decimalSpaces value
    ''' other than 0 to 2 leaves the track bar unchanged.
    ''' </summary>
    Private Sub SetTrackBar_SynchronizationValue(ByRef trcBar As System.Windows.Forms.TrackBar, ByVal val As Double, ByVal decimalSpaces As Integer)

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

#Region " The Label click events................. "

    ''' <summary>
    ''' Copies the track bar position one-to-one into the fuel volume numeric up-down while events
    ''' are enabled.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        Me.nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub

    ''' <summary>
    ''' Mirrors the numeric up-down back to the track bar. Because setting a track bar's Value in
    ''' code does not raise Scroll, this does not loop back.
    ''' </summary>
    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If
        Me.TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = CInt(nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value)
    End Sub

    ''' <summary>
    ''' The nominal voltage track bar stores tenths of a volt, so a position of 2300 shows 230.0.
    ''' The generator and mains voltage limit labels and the displayed values are then refreshed.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        Me.NumUpDwn_Cnfg_GnNomVlt3.Value = Me.TrckBr_Cnfg_GnNomVlt3.Value / 10D
        GensVoltLimLblSet(&HFF)
        MainsVoltLimLblSet(&HFF)
        RfrshDisplydVal()

    End Sub

    ''' <summary>
    ''' Keeps three controls coupled: the track bar in tenths, and the phase-to-phase value derived
    ''' by multiplying by CoefPhNTPhPh. Setting the phase-to-phase control raises its own
    ''' ValueChanged, which writes back into this control.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If MBVariable.AllEvntEnb Then
            Me.TrckBr_Cnfg_GnNomVlt3.Value = CInt(Me.NumUpDwn_Cnfg_GnNomVlt3.Value * 10)
            Me.NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(CDbl(Me.NumUpDwn_Cnfg_GnNomVlt3.Value) * CoefPhNTPhPh)
            GensVoltLimLblSet(&HFF)
            MainsVoltLimLblSet(&HFF)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Converts a phase-to-phase entry back to phase-to-neutral by dividing by 1.732, then clamps
    ''' the result to the phase-to-neutral control's range, because assigning an out-of-range Value
    ''' to a NumericUpDown throws. For example, 400.0 gives about 230.9. Assigning it re-enters the
    ''' phase-to-neutral handler, which recalculates this value.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged
        If MBVariable.AllEvntEnb Then
            Me.TrckBr_Cnfg_GnNomVltPhPh3.Value = CInt(Me.NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10)
            Dim myPhNVal As Decimal = Me.NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D
            If (myPhNVal < NumUpDwn_Cnfg_GnNomVlt3.Minimum) Then
                myPhNVal = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            End If
            If (myPhNVal > NumUpDwn_Cnfg_GnNomVlt3.Maximum) Then
                myPhNVal = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            End If
            Me.NumUpDwn_Cnfg_GnNomVlt3.Value = myPhNVal
        End If
    End Sub

    ''' <summary>
    ''' The phase-to-phase track bar also stores tenths; its value is passed on through the numeric
    ''' up-down's ValueChanged handler.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        Me.NumUpDwn_Cnfg_GnNomVltPhPh3.Value = Me.TrckBr_Cnfg_GnNomVltPhPh3.Value / 10D

    End Sub

    ''' <summary>
    ''' The nominal frequency track bar is in tenths of a hertz, so 500 shows 50.0. The generator
    ''' and mains frequency limit labels are refreshed after each change.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        Me.NumUpDwn_Cnfg_GnNomFrq3.Value = Me.TrckBr_Cnfg_GnNomFrq3.Value / 10D
        GensFrqLimLblSet(&HFF)
        MainsFrqLimLblSet(&HFF)
    End Sub

    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        ' Multiplying by 10 turns the displayed frequency back into tenths, and CInt rounds any
        ' finer fraction.
        Me.TrckBr_Cnfg_GnNomFrq3.Value = CInt(Me.NumUpDwn_Cnfg_GnNomFrq3.Value * 10)
        GensFrqLimLblSet(&HFF)
        MainsFrqLimLblSet(&HFF)
    End Sub

    ''' <summary>
    ''' The over-current pair uses the same units in both controls, with no scaling.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value

    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        ' Convert.ToInt32 rounds halves to even before the value goes to the track bar.
        TrckBr_Cnfg_GnOvrCur3.Value = System.Convert.ToInt32(NumUpDwn_Cnfg_GnOvrCur3.Value)

    End Sub

    ''' <summary>
    ''' Sets the CT secondary field to 1 when the box is checked and to 5 otherwise. This handler
    ''' does not test AllEvntEnb, so it also runs when the box is changed in code.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        Try

            If Me.ChckBx_Cnfg_CTSec.Checked = True Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If
        Catch ex As Exception
            If DeBugIsOn Then
                MessageBox.Show("MainFrm_D500/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & ControlChars.NewLine & ex.Message,
                    MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If MBVariable.AllEvntEnb = False Then
            Exit Sub
        End If

        ' The idle-speed stop timer pair uses the same units in both controls.
        Me.TrckBr_Cnfg_IdlSpdStop_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
        Me.TrckBr_Cnfg_IdlSpdStop_Tmr.Value = CInt(NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value)
    End Sub

    ''' <summary>
    ''' This Scroll handler copies the position without testing AllEvntEnb.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = Me.TrckBr_Cnfg_IdlSpdStop_Tmr.Value

    End Sub

#End Region

#Region " Functions for Scada...................... "

    ''' <summary>
    ''' Opens the connection chosen by ConnectionType: 1 for TCP, 2 for SCADA, 3 for USB and 4 for
    ''' serial. Any other value attempts no connection, but the status checks below still run on the
    ''' current ConnectStatus.
    ''' </summary>
    Sub Remote_Connect()

        Select Case CInt(MBVariable.ConnectionDataPack.ConnectionType)

            Case 1
                Remote_TCP_Connect()
            Case 3
                Remote_USB_Connect()
            Case 2
                Remote_Scada_Connect()
            Case 4
                Remote_Serial_Connect()
        End Select

        ' When connected with CancelMonitoring set, the per-line comment marks this path as
        ' offline file reading. The read buttons are disabled only while FirstTimeDataReady is
        ' True, and ScadaStart is then called.
        If (MBVariable.ConnectStatus And
            MBVariable.ConnectionDataPack.CancelMonitoring) Then ' Scada, off line reading file
            If Me.FirstTimeDataReady Then
                Me.Btn_RdFrmDev.Enabled = False
                Me.Btn_RdFrmFile.Enabled = False
            End If
            ' Otherwise, when connected with monitoring active, enabling PollingTimer starts
            ' reading from the device. If not connected, neither path runs.
            ScadaStart()
        ElseIf MBVariable.ConnectStatus And (MBVariable.ConnectionDataPack.CancelMonitoring = False) Then
            ' on line, reading from genset
            PollingTimer.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' After a successful connection, resets the request state, marks this as the first data pass,
    ''' stores the CancelMonitoring choice and identifies the device. A device name containing any
    ''' listed model enables the form's buttons and locks the boot-mode menu, ModBus address,
    ''' Ethernet enable and TCP port controls while connected. Any other name, or a failed
    ''' connection, clears the buttons and the connection-type image.
    ''' </summary>
    Private Sub _
        Remote_TCP_Connect()

        If (MBVariable.ConnectStatus = True) Then
            Dim CnctdDevice As String
            Me.RequestPending = False
            Me.ConnectType = 1
            Me.FirstTimeDataReady = True
            Me.bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            CnctdDevice = Me.FindDevice

            ' InStr returns the 1-based match position, or 0 when there is no match, so the
            ' bitwise Or is non-zero, and CBool True, when any model string occurs. For example,
            ' "D500 MK2" matches at position 1 on "D500".
            If CBool(InStr(CnctdDevice, "D300") Or InStr(CnctdDevice, "D500") Or InStr(CnctdDevice, "D700") Or
               InStr(CnctdDevice, "D302") Or InStr(CnctdDevice, "D200 MK2") Or InStr(CnctdDevice, "D500 Lite MK2") Or
               InStr(CnctdDevice, "D600") Or InStr(CnctdDevice, "D500 MK2")) Then

                Me.SetMainFrmBtn()
                Me.BtMdTlStrpMnItm.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                Me.ChckBx_Cnfg_EthrntEnb.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ' Image 1 of CnctTypImg is the connection-type icon shown after a successful
                ' connection.
                Me.TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
            Else
                Me.ClrMainFrmBtn()
                Me.TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            Me.ClrMainFrmBtn()
            Me.TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Repeats the TCP connection steps, including ConnectType 1. The model list also accepts "D300
    ''' MK4", although any name containing "D300" already matches.
    ''' </summary>
    Private Sub _
        Remote_Scada_Connect()

        If (MBVariable.ConnectStatus = True) Then
            Dim CnctdDevice As String

            Me.RequestPending = False
            Me.ConnectType = 1
            Me.FirstTimeDataReady = True
            Me.bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            CnctdDevice = Me.FindDevice

            If CBool(InStr(CnctdDevice, "D300") Or InStr(CnctdDevice, "D500") Or InStr(CnctdDevice, "D700") Or
               InStr(CnctdDevice, "D302") Or InStr(CnctdDevice, "D200 MK2") Or InStr(CnctdDevice, "D500 Lite MK2") Or
               InStr(CnctdDevice, "D600") Or InStr(CnctdDevice, "D500 MK2") Or InStr(CnctdDevice, "D300 MK4")) Then

                Me.SetMainFrmBtn()
                Me.BtMdTlStrpMnItm.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                Me.ChckBx_Cnfg_EthrntEnb.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                Me.TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
            Else
                Me.ClrMainFrmBtn()
                Me.TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            Me.ClrMainFrmBtn()
            Me.TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub

#End Region

End Class
End Namespace
