' Builds the lookup lists that tie each digital input to its name and state labels on the SCADA
' input panel, and fills those labels from the configuration parameters and live input states. An
' input's display name comes from a user-entered text block when its configured function code is
' 0, and otherwise from the function-definition string table; the same lookup also names inputs in
' event records and alarms. Helpers keep a trackbar (raw integer) and a NumericUpDown (scaled
' display value) in step for synchronization parameters. Remote_Connect runs one connect routine
' per connection type, which records the link type, checks the device model string and enables or
' locks controls. It then starts SCADA monitoring or the polling timer.
Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"
    'SET STATIC VARIABLES
    ''' <summary>
    ''' Set by the connect routines: 0 serial, 1 TCP and SCADA, 2 USB, 5 web.
    ''' </summary>
    Public ConnectType As Integer
    ''' <summary>
    ''' Copied from the open serial port by Remote_Serial_Connect; no other routine shown sets these
    ''' three fields.
    ''' </summary>
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer

    ''' <summary>
    ''' Read only by SetMainFrmBtn, where it decides whether the write-to-device button is switched
    ''' on.
    ''' </summary>
    Public DeviceIsWriteable As Boolean
    'SCADA -Program State Variables
    Public FirstTimeDataReady As Boolean        'First time D470 is conected this variable is active
    ''' <summary>
    ''' Holds a copy of the connection pack's CancelMonitoring flag, taken on each connect.
    ''' </summary>
    Public bool_ScadaDataCancel As Boolean
    ''' <summary>
    ''' Indexed by the number at the end of a name label's control name, so slot n holds label n;
    ''' slot 0 is never written by the fill loop. The list must already exist before
    ''' InitDigitalInputScadaNames runs, because its Count is read first.
    ''' </summary>
    Public ScadaInputControlArry As IList(Of Control)   'List Adds all D470 digital inputs lables
    ''' <summary>
    ''' Same numbering as the name list, but holding the state labels whose text and colour show
    ''' each input's live status.
    ''' </summary>
    Public ScadaInputControlState As IList(Of Control)  'List Adds all D470 digital inputs lables
#End Region

#Region "INITIALIZATION OF SCADA VARIABLES"
    ''' <summary>
    ''' Call after the configuration and input status arrays are loaded, since every label is
    ''' rewritten from them. The method first makes sure both lists have enough slots, then swaps in
    ''' the real labels found by name, then writes text and colour.
    ''' </summary>
    Private Sub InitDigitalInputScadaNames()                        'MUST CHANGE WITH NEW MODEL
        Dim ctrl_item As Control
        Dim tmp_ctrl1 As Control
        Dim tmp_ctrl2 As Control
        Dim stmpInputNumber As String               'Must be initialized
        Dim stmpInputState As String               'Must be initialized      
        Dim irow As Integer                         'Must be initialized 

        ' Pads each list with 45 placeholder controls (indices 0 to 44) so the indexed assignments
        ' below cannot run past the end; the count check stops a second call from adding another
        ' 45.
        If ScadaInputControlArry.Count < 44 Then        'All these lists must be initialized only onece
            For index As Integer = 0 To 44
                tmp_ctrl1 = New Control
                tmp_ctrl2 = New Control

                ScadaInputControlArry.Add(tmp_ctrl1)
                ScadaInputControlState.Add(tmp_ctrl2)
            Next
        End If
        '-------------------------INITIALIZING LISTS FOR SCADA---------------------------
        For Each ctrl_item In Panel_Input_1.Controls               'Searching control 
            ' Only labels whose names contain one of the two prefixes are taken; every other
            ' control on the panel is skipped.
            If ctrl_item.Name.Contains("Lbl_Input_fnc_") Then
                ' Both prefixes are 14 characters long, so the rest of the name is the slot
                ' number: "Lbl_Input_fnc_12" gives "12" and goes into slot 12. A suffix that is
                ' not a number makes CInt throw.
                stmpInputNumber = ctrl_item.Name.Substring(14, ctrl_item.Name.Length - 14)
                ScadaInputControlArry(CInt(stmpInputNumber)) = ctrl_item
            ElseIf ctrl_item.Name.Contains("Lbl_Input_stt_") Then
                stmpInputState = ctrl_item.Name.Substring(14, ctrl_item.Name.Length - 14)
                ' A state label replaces the placeholder in the same-numbered slot of the state
                ' list, so name label n and state label n line up.
                ScadaInputControlState(CInt(stmpInputState)) = ctrl_item
            End If
        Next
        '--------------------------------------------------------------------------------

        For irow = 0 To 43
            ' Input irow (0 to 43) always gets its name in label irow + 1, whatever the device
            ' type; input 0 goes to label 1, input 43 to label 44.
            ScadaInputControlArry(irow + 1).Text = CheckDigitalInputScadaName(irow)
            ' When DeviceType is 1, all 44 inputs get a state: the first 12 use the on-board state
            ' text and colour tables and the rest use the extension tables, all written to slot
            ' irow + 1.
            If DeviceType = 1 Then
                If irow < 12 Then
                    ScadaInputControlState(irow + 1).Text = ModBusRam.DigINStsStr(DigINSts(irow))
                    ScadaInputControlState(irow + 1).BackColor = ModBusRam.DigINStsColor(DigINSts(irow))
                Else
                    ScadaInputControlState(irow + 1).Text = ModBusRam.ExtDigIn_State_String(DigINSts(irow))
                    ScadaInputControlState(irow + 1).BackColor = ModBusRam.ExtDigIn_State_Color(DigINSts(irow))
                End If
            Else
                ' For any other device type, inputs 0 to 7 use the on-board tables in slots 1 to
                ' 8.
                If irow < 8 Then
                    ScadaInputControlState(irow + 1).Text = ModBusRam.DigINStsStr(DigINSts(irow))
                    ScadaInputControlState(irow + 1).BackColor = ModBusRam.DigINStsColor(DigINSts(irow))
                ElseIf irow < 40 Then
                    ScadaInputControlState(irow + 1 + 4).Text = ModBusRam.ExtDigIn_State_String(DigINSts(irow))
                    ScadaInputControlState(irow + 1 + 4).BackColor = ModBusRam.ExtDigIn_State_Color(DigINSts(irow))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Gets the input's parameter word, parses it, and chooses the name source from the parsed
    ''' function code.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        Dim Param As UShort
        Dim InPrm As INDataPars
        Dim SCADAINSTR As String = ""   'INITIALIIZING

        Dim x As Integer = 0
        Param = CnfgIOPrm.DigINParam(InputNumber)
        InPrm = ParseInputData(Param)
        '------------------------------------------------------------------------------------------------------------------
        If (InPrm.InpFunc = 0) Then
            ' Inputs 0 to 4 read their text blocks here directly; every other number goes to
            ' DigitalInputNames, which reads the same blocks for 0 to 4.
            Select Case InputNumber                             'Input Function
                Case 0
                    SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN05Str)
                Case Else
                    SCADAINSTR = DigitalInputNames(InputNumber)
            End Select
            '--------------------------------------------------------------------------------------------------------------
        Else
            ' A non-zero function code indexes the definition string table, so every input with
            ' the same function shows the same trimmed text.
            SCADAINSTR &= ModBusRam.DigINDefStr(InPrm.InpFunc).ToString.Trim
        End If

        Return SCADAINSTR
        '--------------------------------------------------------------------------------------------------------------
    End Function
#End Region

#Region "OPEN DEVICE INITIALIZATION"

    ''' <summary>
    ''' The return value is always 1. The useful work is copying the stored SIM PIN parameter into
    ''' its masked text box.
    ''' </summary>
    Function InitGSMPinNumber() As Byte
        InitGSMPinNumber = 1
        Me.MskdTxtBx_Cnfg_SimCPin.Text = Me.CnfgPrgPrm.SRegParam(11).ToString   'Reading the GSM device PIN number for makeing SMS requests
    End Function

    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
    End Sub

#End Region

#Region "Function-Finds Input Function Name for Event Records"
    ''' <summary>
    ''' Maps an event record code to an input name when the code falls in one of three 44-wide
    ''' bands, and to an alarm text otherwise.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim param As UShort
        Dim InPrm As INDataPars
        Dim tmpResult As Boolean = False
        Dim IoChId As Integer = 0
        Dim RecordString As String
        RecordString = ""
        '********************************************************************************************************************
        If tmpRecordCode < 44 Then
            ' Codes 0 to 43 are used as the input number unchanged. A negative code also passes
            ' this test and is used as the index as it is.
            tmpResult = True
            IoChId = tmpRecordCode
        ElseIf (tmpRecordCode >= 256) And (tmpRecordCode < 300) Then
            tmpResult = True
            ' Codes 256 to 299 subtract the band base: 260 becomes input 4.
            IoChId = tmpRecordCode - 256
        ElseIf (tmpRecordCode >= 512) And (tmpRecordCode < 556) Then
            tmpResult = True
            ' Codes 512 to 555 map the same way: 555 becomes input 43.
            IoChId = tmpRecordCode - 512
        End If

        ' Band codes use the same name rule as the SCADA labels: the user text when the function
        ' code is 0, otherwise the function's definition text.
        If tmpResult = True Then
            param = CnfgIOPrm.DigINParam(IoChId)
            InPrm = ParseInputData(param)          'Parsing data
            If InPrm.InpFunc = 0 Then
                RecordString &= DigitalInputNames(IoChId)
            Else
                RecordString &= ModBusRam.DigINDefStr(InPrm.InpFunc).ToString.Trim
            End If
        Else
            ' Codes outside the bands index the alarm table by their low byte: 300 gives index 44,
            ' and 768 gives 0.
            RecordString &= ModBusRam.AlarmDefStr(tmpRecordCode Mod 256).Trim
        End If
        Return RecordString
    End Function
#End Region

#Region "RETURN SPECIFIED InputN alarm for SCADA"
    ''' <summary>
    ''' Uses the same name rule as the event path for one input number, but without any band
    ''' mapping.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Try
            Dim param As UShort
            Dim InPrm As INDataPars

            Dim bool_InputFound As Boolean
            Dim irow As Integer
            Dim ALMSTR As String

            bool_InputFound = False
            irow = 0
            ALMSTR = ""

            '**********************************************************************************************************************
            param = CnfgIOPrm.DigINParam(tmpInputNo)
            InPrm = ParseInputData(param)
            ' A function code of 0 means the user-entered text is returned, read through
            ' DigitalInputNames.
            If (InPrm.InpFunc = 0) Then
                ALMSTR &= DigitalInputNames(tmpInputNo)
            Else
                ALMSTR &= ModBusRam.DigINDefStr(InPrm.InpFunc).ToString.Trim
            End If
            Return ALMSTR
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The 44 user texts are held in four parameter blocks: inputs 0 to 11 in the first, 12 to 23
    ''' in the second, 24 to 35 in the third and 36 to 43 in the fourth. Any other number falls
    ''' through the Select and returns the initial empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim SCADAINSTR As String = ""   'INITIALIIZING
        ' Each text is a byte array decoded as ASCII, and the resulting Char array becomes a
        ' String on assignment.
        Select Case InputNo                             'Input Function
            Case 0
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN01Str)
            Case 1
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN02Str)
            Case 2
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN03Str)
            Case 3
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN04Str)
            Case 4
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN05Str)
            Case 5
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN06Str)
            Case 6
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN07Str)
            Case 7
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN08Str)
            Case 8
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN09Str)
            Case 9
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN10Str)
            Case 10
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN11Str)
            Case 11
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr1Prm.DigIN12Str)
            Case 12
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN13Str)
            Case 13
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN14Str)
            Case 14
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN15Str)
            Case 15
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN16Str)
            Case 16
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN17Str)
            Case 17
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN18Str)
            Case 18
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN19Str)
            Case 19
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN20Str)
            Case 20
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN21Str)
            Case 21
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN22Str)
            Case 22
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN23Str)
            Case 23
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr2Prm.DigIN24Str)
            Case 24
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN25Str)
            Case 25
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN26Str)
            Case 26
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN27Str)
            Case 27
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN28Str)
            Case 28
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN29Str)
            Case 29
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN30Str)
            Case 30
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN31Str)
            Case 31
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN32Str)
            Case 32
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN33Str)
            Case 33
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN34Str)
            Case 34
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN35Str)
            Case 35
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr3Prm.DigIN36Str)
            Case 36
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr4Prm.DigIN37Str)
            Case 37
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr4Prm.DigIN38Str)
            Case 38
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr4Prm.DigIN39Str)
            Case 39
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr4Prm.DigIN40Str)
            Case 40
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr4Prm.DigIN41Str)
            Case 41
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr4Prm.DigIN42Str)
            Case 42
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr4Prm.DigIN43Str)
            Case 43
                SCADAINSTR = System.Text.Encoding.ASCII.GetChars(CnfgInStr4Prm.DigIN44Str)
        End Select
        Return SCADAINSTR
    End Function
#End Region


    ''' <summary>
    ''' The trackbar always holds the raw integer range, and the up-down shows the same range scaled
    ''' by DisplayType. For example BX01 with 0, 500 and 250 gives an up-down from 0.0 to 50.0, set
    ''' to 25.0, stepping by 0.1.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal minVal As Integer, ByVal maxVal As Integer, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        ' Minimum and Maximum are set before Value on both controls, because each rejects a Value
        ' outside its current range.
        trcBar.Minimum = minVal
        trcBar.Maximum = maxVal
        trcBar.Value = defVal
        ' A DisplayType with no matching case leaves the up-down as it was, while the trackbar has
        ' already been updated.
        Select Case DisplayType
            Case ModBusRam.D700SynchronizationDisplayType.BX1
                nmUpDown.DecimalPlaces = 0
                nmUpDown.Minimum = minVal
                nmUpDown.Maximum = maxVal
                nmUpDown.Value = defVal
                nmUpDown.Increment = 1

            Case ModBusRam.D700SynchronizationDisplayType.BX01
                nmUpDown.DecimalPlaces = 1
                ' Dividing by the Decimal literal 10D keeps the result exact, so 255 becomes 25.5
                ' and not a rounded floating-point value.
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
                ' BX10 scales up instead: a raw 5 is shown as 50, and each step is 10.
                nmUpDown.Minimum = minVal * 10D
                nmUpDown.Maximum = maxVal * 10D
                nmUpDown.Value = defVal * 10D
                nmUpDown.Increment = 10

        End Select
    End Sub

    ''' <summary>
    ''' Takes the scale from the up-down's own DecimalPlaces, as set by
    ''' Set_SynchronizationParamatersGUI_Object, so a raw 1234 shows as 12.34 with two places. Only
    ''' 0, 1 or 2 places are handled; with any other count the value is left as it was.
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
    ''' Works the other way, turning a displayed value back into the raw trackbar integer: 25.5 with
    ''' one decimal place becomes 255. CInt rounds to the nearest integer, and a result outside the
    ''' trackbar's range throws.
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

#Region "DEVICE CONNECTED SCADA ROUTINE"
    ''' <summary>
    ''' Runs the connect routine for the pack's connection type, then uses the connection status and
    ''' the monitoring flag to choose between SCADA monitoring and timed polling. Types other than
    ''' the four listed go straight to that check.
    ''' </summary>
    Public Sub Remote_Connect()
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            Case MainControlModule.ConnectionTypes.TCPIP
                Remote_TCP_Connect()
            Case MainControlModule.ConnectionTypes.USB
                Remote_USB_Connect()
            Case MainControlModule.ConnectionTypes.SCADA
                Remote_Scada_Connect()
            Case MainControlModule.ConnectionTypes.SERIAL
                Remote_Serial_Connect()
        End Select

        ' Connected with monitoring cancelled: SCADA starts. This runs after the connect routine,
        ' so it can override the buttons that SetMainFrmBtn just enabled.
        If MBVariable.ConnectStatus And MBVariable.ConnectionDataPack.CancelMonitoring Then
            ' Clears the read-from-device and read-from-file buttons when this flag is set, before
            ' ScadaStart.
            If FirstTimeDataReady Then
                Me.Btn_RdFrmDev.Enabled = False
                Me.Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf MBVariable.ConnectStatus And Not MBVariable.ConnectionDataPack.CancelMonitoring Then
            PollingTimer.Enabled = True
            '------------------------------------------------------------------------------------
        End If
    End Sub
    ''' <summary>
    ''' Only a connected link records state and checks the model. The lock-down of communication
    ''' settings applies to TCP, SCADA and web connections alike.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        Dim dev As String
        If MBVariable.ConnectStatus Then
            RequestPending = False                              'Reseting Variable   
            ConnectType = 1                                     'TCP
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            ' InStr returns the 1-based position of each model string, or 0 if it is absent.
            ' Or-ing those integers gives a non-zero result, read as True, when any listed model
            ' appears in the device string.
            dev = FindDevice()
            ' A recognized model enables the main buttons, then disables the file-transfer menu
            ' and every Modbus address, TCP port, Ethernet and IP address control, and shows the
            ' TCP icon.
            If InStr(dev, "D300") Or InStr(dev, "D500") Or InStr(dev, "D470") Or InStr(dev, "D700") Or InStr(dev, "D509") Then
                SetMainFrmBtn()
                Me.BtMdTlStrpMnItm.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                Me.ChckBx_Cnfg_EthrntEnb.Enabled = False
                Me.GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                Me.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                '........................................................................................
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1) 'TCP
            Else
                ' An unrecognized model is treated the same as a lost connection: the main buttons
                ' are cleared and the link icon is removed.
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Matches the TCP routine, including ConnectType 1 and the TCP icon, but also accepts the D302
    ''' and D502 model strings.
    ''' </summary>
    Private Sub Remote_Scada_Connect()
        Dim dev As String
        If MBVariable.ConnectStatus Then
            RequestPending = False                              'Reseting Variable          
            ConnectType = 1                                     'TCP
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            dev = FindDevice()
            If InStr(dev, "D300") Or InStr(dev, "D500") Or InStr(dev, "D470") Or InStr(dev, "D700") Or InStr(dev, "D509") Or InStr(dev, "D302") Or InStr(dev, "D502") Then
                SetMainFrmBtn()
                Me.BtMdTlStrpMnItm.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                Me.ChckBx_Cnfg_EthrntEnb.Enabled = False
                Me.GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                Me.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                '........................................................................................
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1) 'TCP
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
    ''' Sets ConnectType 5 but otherwise follows the TCP routine, with the same model list and the
    ''' same TCP icon.
    ''' </summary>
    Private Sub Remote_WebScada_Connect()
        Dim dev As String
        If MBVariable.ConnectStatus Then
            RequestPending = False                              'Reseting Variable          
            ConnectType = 5                                     'Web
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            dev = FindDevice()
            If InStr(dev, "D300") Or InStr(dev, "D500") Or InStr(dev, "D470") Or InStr(dev, "D700") Or InStr(dev, "D509") Then
                SetMainFrmBtn()
                Me.BtMdTlStrpMnItm.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                Me.ChckBx_Cnfg_EthrntEnb.Enabled = False
                Me.GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                Me.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                '........................................................................................
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1) 'TCP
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
    ''' Records ConnectType 2 and accepts D302 and D502 as well as the TCP models.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        Dim dev As String
        If MBVariable.ConnectStatus Then
            RequestPending = False                              'Reseting Variable          
            ConnectType = 2                                     'USB
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            dev = FindDevice()
            If InStr(dev, "D300") Or InStr(dev, "D500") Or InStr(dev, "D470") Or InStr(dev, "D700") Or InStr(dev, "D509") Or InStr(dev, "D502") Or InStr(dev, "D302") Or
                InStr(dev, "D470") Then
                SetMainFrmBtn()
                ' Unlike the network routines, USB leaves the file-transfer menu, the Ethernet
                ' checkbox and the device IP group enabled. The Modbus address, TCP port and user
                ' IP group stay locked.
                Me.BtMdTlStrpMnItm.Enabled = True
                Me.NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                Me.ChckBx_Cnfg_EthrntEnb.Enabled = True
                Me.GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                Me.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                '........................................................................................
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(2) 'USB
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
    ''' Unlike the other routines, this copies the port settings and resets the flags before testing
    ''' ConnectStatus, so they change even when the connection failed.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        PortName = MBVariable.MBSerPort.PortName                'Device COM1....
        BaudSet = MBVariable.MBSerPort.BaudRate                 'Device Baud
        ParitySet = MBVariable.MBSerPort.Parity                 'None
        RequestPending = False                                  'Reseting Variable
        ConnectType = 0                                         'Serial
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
        If MBVariable.ConnectStatus Then
            Dim dev As String = FindDevice()
            ' A recognized model locks the RS-485 enable, baud and Modbus address controls and the
            ' file-transfer menu, and opens the Ethernet and both IP address groups.
            If InStr(dev, "D300") Or InStr(dev, "D500") Or InStr(dev, "D470") Or InStr(dev, "D700") Or InStr(dev, "D509") Then
                Me.ChckBx_Cnfg_Rs485Enb.Enabled = False
                Me.CmbBx_Cnfg_Rs485_Baud.Enabled = False
                Me.NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                Me.BtMdTlStrpMnItm.Enabled = False
                Me.ChckBx_Cnfg_EthrntEnb.Enabled = True
                SetMainFrmBtn()
                Me.GrpBx_Cnfg_Comm_IPAdr.Enabled = True
                Me.GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = True
                '..........................................................................
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(0)   'Serial
            Else
                ' Connected to an unrecognized model: the RS-485 and address controls are reopened
                ' so the serial settings can be changed, while the main buttons stay cleared.
                ClrMainFrmBtn()
                Me.ChckBx_Cnfg_Rs485Enb.Enabled = True
                Me.CmbBx_Cnfg_Rs485_Baud.Enabled = True
                Me.NumUpDwn_Cnfg_ModBusAdr.Enabled = True
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
#End Region

#Region "MAIN PANEL BUTTON ENABLE/DISABLE SUBROUTINES"
    ''' <summary>
    ''' The write button is switched on only when DeviceIsWriteable is set; otherwise it keeps
    ''' whatever state it had, because this routine never disables it.
    ''' </summary>
    Private Sub SetMainFrmBtn()                                 'Subroutine to enable the main frame buttons
        Me.Btn_RdFrmDev.Enabled = True                          'READ FROM DEVICE BUTTON-ENABLED
        Me.Btn_Scd_Evnt_Read.Enabled = True                     'Read Events Button Enabled
        If DeviceIsWriteable = True Then
            Me.Btn_WrToDev.Enabled = True                       'Enable writing Through Program
        End If
    End Sub

    ''' <summary>
    ''' Disables every device action, including the file-transfer menu and the front-panel keyboard
    ''' group, and sets the three connection status images to image 0 of the status image list.
    ''' </summary>
    Private Sub ClrMainFrmBtn()                                 'Subroutine to disable the main frame buttons
        Me.Btn_RdFrmDev.Enabled = False                         'READ FROM DEVICE BUTTON-DISABLED
        Me.Btn_Scd_Evnt_Read.Enabled = False                    'Read Events Button Disabled
        Me.Btn_WrToDev.Enabled = False                          'Disable writing Through Program
        Me.BtMdTlStrpMnItm.Enabled = False                      'Disable File Transfer Window
        Me.GrpBx_Gnrl_KeyBrd.Enabled = False                    'Disable writing to LCD of current state through keyboard
        ' Turns off the shared flag that enables the simulated buttons, so its effect reaches
        ' beyond this form's controls.
        MBVariable.SimButEnb = False                            'Disabling all simulated Buttons
        Me.TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)  'Reset Connection Image
        Me.TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)  'Reset Connection Image
        Me.TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)  'Reset Connection Image
    End Sub
#End Region

#Region "CLOSING WORKING FORMS ON DISCONNECT"

    ''' <summary>
    ''' Stops the poll timer only when it is running, so repeated calls have no further effect.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub
#End Region
End Class
End Namespace
