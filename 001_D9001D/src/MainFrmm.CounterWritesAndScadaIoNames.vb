' Writes counter values to the device and fills the SCADA digital input and output display for the
' main form. The fuel-consumption button does no device I/O: it stores a value, an address and a
' request type in shared fields and raises RequestPending. Two of the write functions send a
' 32-bit value as two 16-bit words to register &HC00, then write &HAAAA to the counter's own
' address. The SCADA setup methods fill parallel lists of name labels and state labels, indexed by
' the number at the end of each label's name, and must run before UpdateDigitalOutputScadaState.
' Other methods enable configuration tables by DeviceType, hide trailing unused input labels and
' show the stored SIM PIN.
Imports System.Threading
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Threading.Thread
Imports System.Data.OleDb
Imports System.Xml.XPath
Imports WMPLib

Imports Microsoft.Win32

Imports System.Resources
Imports System.AppDomain

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "MainFrmm definitions  "
#Region " Vars "
    ''' <summary>
    ''' Used only for ChrToStr, which turns the stored per-input name character data into display
    ''' strings.
    ''' </summary>
    Private ComFunc As CommonFunctions

    ''' <summary>
    ''' Per-input status codes, read at indices 0 to 43 and passed to the status text and colour
    ''' lookups.
    ''' </summary>
    Public DigINSts() As UShort

    ''' <summary>
    ''' Per-output status codes, read at indices 0 to 39; output n (zero-based) is drawn on state
    ''' label n + 1.
    ''' </summary>
    Public DigOUTSts() As UShort

    ''' <summary>
    ''' Set to True each time LoadDigIn_SetLabelsVisible starts, before any label is hidden.
    ''' </summary>
    Public DigIN_ScadaData_LabelVisible_state As Boolean

    ''' <summary>
    ''' Name labels for the inputs, indexed by the number in the label name; slot 0 and any number
    ''' with no matching label keep the placeholder Control added at setup.
    ''' </summary>
    Public ScadaInputControlArry As IList(Of Control)
    ''' <summary>
    ''' Output name labels, indexed the same way; slots 1 to 40 receive text from
    ''' AlarmsStringForOutPuts.
    ''' </summary>
    Public ScadaOutputControlArry As IList(Of Control)

    ''' <summary>
    ''' Input state labels, parallel to ScadaInputControlArry and using the same numbers.
    ''' </summary>
    Public ScadaInputControlState As IList(Of Control)
    Public ScadaOutputControlState As IList(Of Control)
    ''' <summary>
    ''' Text list indexed by the values in OutCnfgPar, so it needs an entry for every function code
    ''' an output can carry.
    ''' </summary>
    Public AlarmsStringForOutPuts As New List(Of String)

    '------------------------------------------------------------------
    ' Digitall INPUTS
    '------------------------------------------------------------------

    '------------------------------------------------------------------
    'digital OUTPUTS
    '------------------------------------------------------------------

    '------------------------------------------------------------------
    ' Sim card Cnfg
    '------------------------------------------------------------------

    '------------------------------------------------------------------
    ' Alarm INPUTS
    '------------------------------------------------------------------

    '------------------------------------------------------------------
    ' Alarm OUTPUTS
    '------------------------------------------------------------------

#End Region
#End Region ' MainFrmm definitions  

#Region " GUI   "

    ''' <summary>
    ''' Any exception inside this handler is discarded and no message is shown.
    ''' </summary>
    Private Sub Btn_SetFuelConsumption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SetFuelConsumption.Click

        Try
            Dim UserInput As String
            Dim SetValue As UInteger = 0

            ' If the box is cancelled or left empty, the empty string fails IsNumeric and the
            ' second error message appears.
            UserInput = InputBox(languageDict("SetFuelConsumptionCnt") + " :", "Rainbow Plus", "")
            If IsNumeric(UserInput) Then
                ' IsNumeric also accepts values such as "-5" or "1.5", so the IsUint32 check is
                ' what decides whether the value can be stored.
                If UserInput.IsUint32 Then
                    UInteger.TryParse(UserInput, SetValue)
                    ' These five assignments only queue the write; CounterSetVal, CounterSetAddr
                    ' and RequestType must be set before RequestPending becomes True, so a reader
                    ' that sees the flag also sees a complete request.
                    CounterSetVal = SetValue
                    CounterSetAddr = &H2019US
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else                    ' Error in fuel used
                    MessageBox.Show(languageDict("CntrsSetClearMsg3"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                ' user didnt put a value
                MessageBox.Show(languageDict("CntrsSetClearMsg4"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes a 32-bit counter in three steps. It unlocks configuration writing, stages the value
    ''' at &amp;HC00, then writes &amp;HAAAA to Addr. Each step runs only if the one before it
    ''' returned 1. Any other result returns False and skips the later steps, so a failed unlock
    ''' leaves the device untouched.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UShort,
        ByVal value As UInteger) As Boolean

        Dim ReturnValue As Integer
        ReturnValue = UnLockDevCnfgWrPassWord() ' unlock device config
        If (ReturnValue = 1) Then
            ' The shift binds tighter than And, so this is the high word. For example, value
            ' &H12345678 gives buffer(1) = &H1234 and buffer(0) = &H5678, with the low word first.
            MBWrRegBuf(1) = CUShort(value >> 16 And &HFFFF)
            MBWrRegBuf(0) = CUShort(value And &HFFFF)
            ' Aims the following multi-register write at &HC00 with a count of 2, matching the two
            ' words just placed in MBWrRegBuf.
            SetMBVars(&HC00, 2, 1)
            ReturnValue = Glb_WriteMultiRegister()
            If (ReturnValue = 1) Then
                ' MBRegisterDataVar and MBWrRegBuf are shared fields, so each is loaded
                ' immediately before the write call that sends it.
                MBRegisterDataVar = &HAAAA
                SetMBVars(Addr, 1, 1)
                If Glb_WriteSingleRegister() = 1 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If
        Return False

    End Function

    ''' <summary>
    ''' Takes its value from CounterSetVal, which the button handlers fill, rather than from a
    ''' parameter. It follows the same staging sequence as WriteMainsCounters but has no unlock
    ''' step, and writes the &amp;HAAAA word to &amp;H2018.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32() As Boolean

        Try

            Dim Temp As UInteger
            Temp = CounterSetVal

            Dim ReturnValue As Integer
            ' Motorcontroller timer compensation
            ReturnValue = 1
            If (ReturnValue = 1) Then
                MBWrRegBuf(1) = CUShort(Temp >> 16 And &HFFFF)
                MBWrRegBuf(0) = CUShort(Temp And &HFFFF)
                SetMBVars(&HC00, 2, 1)
                ReturnValue = Glb_WriteMultiRegister()
                If (ReturnValue = 1) Then
                    MBRegisterDataVar = &HAAAA
                    SetMBVars(&H2018, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
                        Return True
                    End If
                    Return False
                End If
                Return False
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes only a 16-bit hour count as one register at &amp;H2005, with no unlock and no staging
    ''' through &amp;HC00; values above 65535 cannot reach it.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UShort) As Boolean

        Try

            MBRegisterDataVar = Hours

            SetMBVars(&H2005, 1, 1)

            If Glb_WriteSingleRegister() = 1 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region

#Region " DigitalOutput "

    ''' <summary>
    ''' Refreshes the text and colour of output state labels 1 to 40 from DigOUTSts(0 to 39). It
    ''' needs InitDigitalOutputScadaNames to have filled ScadaOutputControlState with at least 41
    ''' entries.
    ''' </summary>
    Private Sub UpdateDigitalOutputScadaState()

        Dim CntLoop As Integer

        For CntLoop = 0 To 39 Step 1
            ScadaOutputControlState(CntLoop + 1).Text = ExtDigOut_State_String(DigOUTSts(CntLoop))
            ScadaOutputControlState(CntLoop + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(CntLoop))
        Next

    End Sub


    ''' <summary>
    ''' Builds the output label lists from the controls on the three output panels, then fills names
    ''' and states for outputs 0 to 39.
    ''' </summary>
    Private Sub InitDigitalOutputScadaNames()

        Dim CntLoop As Integer

        Dim LabelName_Text As Control
        Dim LabelName_State As Control

        ' Padding happens only while the list is short, so calling this again does not grow it.
        ' The loop adds 41 placeholders (indices 0 to 40), letting label numbers 1 to 40 be used
        ' directly as indices.
        If ScadaOutputControlArry.Count < 40 Then
            For CntLoop = 0 To 40 Step 1
                LabelName_Text = New Control
                LabelName_State = New Control

                ScadaOutputControlArry.Add(LabelName_Text)
                ScadaOutputControlState.Add(LabelName_State)
            Next
        End If
        ' End of initialzation of adding new
        For Each Ctr As Control In Panel_Output_1.Controls
            If Ctr.Name.Contains("Lbl_Output_fnc_") Then
                ' "Lbl_Output_fnc_" is 15 characters long, so the suffix is the label number. For
                ' example, "Lbl_Output_fnc_12" gives "12", which is converted to index 12 when
                ' used on the list. A suffix that is not an integer raises a conversion exception,
                ' which this method does not catch.
                Dim CtrlName As String = Ctr.Name.Substring(15, Ctr.Name.Length - 15)
                ' Replaces the placeholder in that slot with the designer label, so later writes
                ' through the list reach the visible control.
                ScadaOutputControlArry(CtrlName) = Ctr
            ElseIf Ctr.Name.Contains("Lbl_Output_stt_") Then
                Dim CtrlName As String = Ctr.Name.Substring(15, Ctr.Name.Length - 15)
                ScadaOutputControlState(CtrlName) = Ctr
            End If
        Next

        For Each Ctr As Control In Panel_Output_2.Controls
            If Ctr.Name.Contains("Lbl_Output_fnc_") Then
                Dim CtrlName As String = Ctr.Name.Substring(15, Ctr.Name.Length - 15)
                ScadaOutputControlArry(CtrlName) = Ctr
            ElseIf Ctr.Name.Contains("Lbl_Output_stt_") Then
                Dim CtrlName As String = Ctr.Name.Substring(15, Ctr.Name.Length - 15)
                ScadaOutputControlState(CtrlName) = Ctr
            End If
        Next

        For Each Ctr As Control In Panel_Output_3.Controls
            If Ctr.Name.Contains("Lbl_Output_fnc_") Then
                Dim CtrlName As String = Ctr.Name.Substring(15, Ctr.Name.Length - 15)
                ScadaOutputControlArry(CtrlName) = Ctr
            ElseIf Ctr.Name.Contains("Lbl_Output_stt_") Then
                Dim CtrlName As String = Ctr.Name.Substring(15, Ctr.Name.Length - 15)
                ScadaOutputControlState(CtrlName) = Ctr
            End If
        Next
        For CntLoop = 0 To 39
            ' The output's configured function code is used as an index into
            ' AlarmsStringForOutPuts to choose the name shown.
            ScadaOutputControlArry(CntLoop + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(CntLoop))
            ScadaOutputControlState(CntLoop + 1).Text = ExtDigOut_State_String(DigOUTSts(CntLoop))
            ScadaOutputControlState(CntLoop + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(CntLoop))
        Next

    End Sub


#End Region

#Region " DigitalInput "

    ' Setup - Digital Inputs - splitter container
    Private Sub InitDigitalInputScadaNames()

        Dim CntLoop As Integer

        Dim LabelName_Text As Control
        Dim LabelName_State As Control

        ' Adds 45 placeholders (indices 0 to 44) so input label numbers 1 to 44 can be used as
        ' indices; this is skipped once the list already holds 44 or more.
        If ScadaInputControlArry.Count < 44 Then

            For CntLoop = 0 To 44 Step 1
                LabelName_Text = New Control
                LabelName_State = New Control

                ScadaInputControlArry.Add(LabelName_Text)
                ScadaInputControlState.Add(LabelName_State)
            Next
        End If
        ' End of initialzation of adding new
        ' attaching name and value

        ' panel1
        For Each Ctr As Control In Panel_Input_1.Controls
            If Ctr.Name.Contains("Lbl_Input_fnc_") Then
                ' "Lbl_Input_fnc_" is 14 characters, so "Lbl_Input_fnc_7" maps to index 7 in the
                ' name list.
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlArry(CtrlName) = Ctr
            ElseIf Ctr.Name.Contains("Lbl_Input_stt_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlState(CtrlName) = Ctr
            End If
        Next
        ' panel2  0 to 11
        For Each Ctr As Control In Panel_Input_2.Controls
            If Ctr.Name.Contains("Lbl_Input_fnc_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlArry(CtrlName) = Ctr
            ElseIf Ctr.Name.Contains("Lbl_Input_stt_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlState(CtrlName) = Ctr
            End If
        Next
        ' panel3  12 to 19
        For Each Ctr As Control In Panel_Input_3.Controls
            If Ctr.Name.Contains("Lbl_Input_fnc_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlArry(CtrlName) = Ctr
            ElseIf Ctr.Name.Contains("Lbl_Input_stt_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlState(CtrlName) = Ctr
            End If
        Next

        ' panel4 20 to 25
        For Each Ctr As Control In Panel_Input_4.Controls
            If Ctr.Name.Contains("Lbl_Input_fnc_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlArry(CtrlName) = Ctr
            ElseIf Ctr.Name.Contains("Lbl_Input_stt_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlState(CtrlName) = Ctr
            End If
        Next
        ' 26 - 35
        For Each Ctr As Control In Panel_Input_5.Controls
            If Ctr.Name.Contains("Lbl_Input_fnc_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlArry(CtrlName) = Ctr
            ElseIf Ctr.Name.Contains("Lbl_Input_stt_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlState(CtrlName) = Ctr
            End If
        Next
        'panel6
        For Each Ctr As Control In Panel_Input_6.Controls
            If Ctr.Name.Contains("Lbl_Input_fnc_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlArry(CtrlName) = Ctr
            ElseIf Ctr.Name.Contains("Lbl_Input_stt_") Then
                Dim CtrlName As String = Ctr.Name.Substring(14, Ctr.Name.Length - 14)
                ScadaInputControlState(CtrlName) = Ctr
            End If
        Next

        ' The modules dont have the extra 4 inputs so the control is disabled
        If DeviceType = 2 Then
            ' With DeviceType 2, the second input panel is disabled but its labels are still
            ' filled by the loop below.
            Panel_Input_2.Enabled = False
        Else
            Panel_Input_2.Enabled = True
        End If

        ' Input n (0 to 43) always has its name written to name label n + 1. Where its status is
        ' drawn depends on DeviceType.
        For CntLoop = 0 To 43
            ' if std device card caintain the 32 input and also 8 (4 +4 )std input so 
            ' the digital input module is 8 and cant have const MAX_NUMBER_OF_STD_INPUTS
            ' + MAX_NO_STD_INPUT_OF_IN_DIGITAL_MODULE - 1
            ' 4 + 4 +36 = 44

            ' if i want to get scada name and still the customer does not configute i will have an error.
            ScadaInputControlArry(CntLoop + 1).Text = CheckDigitalInputScadaName(CntLoop)

            ' DeviceType 1 sends inputs 0 to 11 through the standard status lookup and inputs 12
            ' to 43 through the extended one, all onto state label n + 1.
            If DeviceType = 1 Then  ' Motor Device

                If CntLoop < 12 Then ' 0 to 11
                    ScadaInputControlState(CntLoop + 1).Text = DigINStsStr(DigINSts(CntLoop))
                    ScadaInputControlState(CntLoop + 1).BackColor = DigINStsColor(DigINSts(CntLoop))
                Else
                    ScadaInputControlState(CntLoop + 1).Text = ExtDigIn_State_String(DigINSts(CntLoop))
                    ScadaInputControlState(CntLoop + 1).BackColor = ExtDigIn_State_Color(DigINSts(CntLoop))
                End If

            Else  ' Std Device

                ' For any other DeviceType, inputs 0 to 7 use label n + 1, and inputs 8 to 39 are
                ' shifted by four. For example, input 8 goes to state label 13, so labels 9 to 12
                ' get no status here, and inputs 40 to 43 get no status at all.
                If CntLoop < 8 Then ' 0 to 7 : RM150
                    ScadaInputControlState(CntLoop + 1).Text = DigINStsStr(DigINSts(CntLoop))
                    ScadaInputControlState(CntLoop + 1).BackColor = DigINStsColor(DigINSts(CntLoop))
                ElseIf CntLoop < 40 Then
                    ScadaInputControlState(CntLoop + 1 + 4).Text = ExtDigIn_State_String(DigINSts(CntLoop))
                    ScadaInputControlState(CntLoop + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(CntLoop))
                End If

            End If

        Next
    End Sub


    ''' <summary>
    ''' Returns the display name of an input. When its parsed function code is 0, the name is the
    ''' user-entered text, read from one of four string blocks: inputs 0 to 11, 12 to 23, 24 to 35
    ''' and 36 to 43. Any other code uses the trimmed predefined name at that index in DigINDefStr.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String

        Dim RetStr As String = ""

        ' The input's parameter word is parsed first; only its InpFunc field decides which source
        ' supplies the name.
        Dim DigData As UShort = CnfgIOPrm.DigINParam(InputNumber)
        Dim DigInputData As INDataPars = ParseInputData(DigData)

        If DigInputData.InpFunc = 0 Then  ' in case there is no name write it on scada

            ' An InputNumber outside 0 to 43 matches no case and returns the empty string.
            Select Case InputNumber
                Case 0
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    RetStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    RetStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    RetStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    RetStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    RetStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    RetStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    RetStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    RetStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    RetStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    RetStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    RetStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select

        Else ' if a name  is selected from pre made names use that names
            ' The += appends to an empty RetStr, so the result is just the trimmed predefined
            ' name.
            RetStr += DigINDefStr(DigInputData.InpFunc).ToString.Trim
        End If

        Return RetStr

    End Function


#End Region

#Region " Setup - Device - Input/Output enable and disable per device type "

    Private Sub LoadDigIn_Labels()

    End Sub

    Private Sub LoadDigOut_Labels()

    End Sub

#End Region

#Region "enable disable function for digital input and output"
    ' Setup - Digital Inputs - enable disable function for digital input
    Private Sub DigitalInputsEnabledByDeviceType()
        Dim DigitalInputsEnabled As Boolean
        Try
            ' True for DeviceType 1 or 2; for these types all five input configuration tables are
            ' enabled, and for any other type all five are disabled.
            DigitalInputsEnabled = DeviceType = 1 Or DeviceType = 2
            If DigitalInputsEnabled = True Then
                TblLytPnl_DigINStd2Cnfg_Tbl.Enabled = True
                TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = True
                TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = True
                TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = True
                TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = True
            Else
                TblLytPnl_DigINStd2Cnfg_Tbl.Enabled = False
                TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = False
                TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = False
                TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = False
                TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = False
            End If
        Catch ex As Exception
            DigitalInputsEnabled = False
            If False Then MsgBox(" DigitalInputsEnabledByDeviceType()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ' Setup - Digital Outputs - enable disable function for digital Output
    Private Sub DigitalOutputsEnabledByDeviceType()
        Dim DigitalOutputsEnabled As Boolean
        Try
            ' DeviceType 1 and 2 both enable the same three output tables; any other type disables
            ' them. The second test re-uses the same flag for DeviceType 2.
            DigitalOutputsEnabled = DeviceType = 1
            If DigitalOutputsEnabled = True Then
                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = True
            Else
                DigitalOutputsEnabled = DeviceType = 2
                If DigitalOutputsEnabled = True Then
                    TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = True
                    TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = True
                    TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = True
                Else
                    TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = False
                    TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = False
                    TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = False
                End If
            End If
        Catch ex As Exception
            DigitalOutputsEnabled = False
            If False Then MsgBox(" DigitalOutputsEnabledByDeviceType()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region " Setup - Diag - Do and Di Labels  "

    ''' <summary>
    ''' Shows the function, status and number labels for inputs 1 to 44, then hides the labels of
    ''' the unused inputs at the end of the list. Labels are found by exact name among the children
    ''' of the first control on TbPg_DigINScd.
    ''' </summary>
    Private Sub LoadDigIn_SetLabelsVisible()

        Dim Txt_Name1 As String
        Dim Txt_Name2 As String
        Dim Txt_Name3 As String

        Dim I As Integer

        Dim Lbl As Label
        Dim Lbl2 As Control

        Dim LastUsedInput As Boolean
        Dim LastUsedInputNumber As Integer

        Dim NewLbl_DigIN_Fnc_INn As String
        Dim NewLbl_DigIN_Sts_INn As String
        Dim NewLbl_DigIn_No_INn As String

        Try

            DigIN_ScadaData_LabelVisible_state = True
            ' This first pass makes every matching label visible, undoing any hiding from an
            ' earlier call before the trailing run is worked out again.
            For I = 1 To 44
                Txt_Name1 = "Lbl_DigIN_Fnc_IN" & I.ToString()
                Txt_Name2 = "Lbl_DigIN_Sts_IN" & I.ToString()
                Txt_Name3 = "Lbl_DigIn_No_IN" & I.ToString()

                For Each Lbl2 In TbPg_DigINScd.Controls(0).Controls
                    If TypeOf Lbl2 Is Label Then
                        Lbl = CType(Lbl2, Label)
                        If String.Compare(Lbl2.Name, Txt_Name1) = 0 Then
                            Lbl.Visible = True
                        ElseIf String.Compare(Lbl2.Name, Txt_Name2) = 0 Then
                            Lbl.Visible = True
                        ElseIf String.Compare(Lbl2.Name, Txt_Name3) = 0 Then
                            Lbl.Visible = True
                        End If
                    End If
                Next Lbl2
            Next

            LastUsedInput = False
            ' Walks from input 44 down to input 1. It hides each input whose masked configuration
            ' code is 99 and stops hiding at the first input that has another code.
            For LastUsedInputNumber = 44 To 1 Step -1
                ' Once LastUsedInput is set, the remaining iterations do nothing, so an input
                ' coded 99 that lies below a used input stays visible. For example, if codes for
                ' inputs 44, 43 and 42 are 99, 99 and 5, only the labels of 44 and 43 are hidden.
                If (LastUsedInput = False) Then
                    ' Only the low seven bits are compared; for example, a parameter of &HE3 masks
                    ' to &H63, which is 99, so the top bit does not stop the hiding.
                    Dim TempIN As Integer = (InCnfgPar(LastUsedInputNumber - 1)) And &H7FUS
                    If (TempIN = 99) Then
                        NewLbl_DigIN_Fnc_INn = "Lbl_DigIN_Fnc_IN" & LastUsedInputNumber.ToString()
                        NewLbl_DigIN_Sts_INn = "Lbl_DigIN_Sts_IN" & LastUsedInputNumber.ToString()
                        NewLbl_DigIn_No_INn = "Lbl_DigIn_No_IN" & LastUsedInputNumber.ToString()

                        For Each Lbl2 In TbPg_DigINScd.Controls(0).Controls
                            If TypeOf Lbl2 Is Label Then
                                Lbl = CType(Lbl2, Label)
                                If String.Compare(Lbl2.Name, NewLbl_DigIN_Fnc_INn) = 0 Then
                                    Lbl.Visible = False
                                ElseIf String.Compare(Lbl2.Name, NewLbl_DigIN_Sts_INn) = 0 Then
                                    Lbl.Visible = False
                                ElseIf String.Compare(Lbl2.Name, NewLbl_DigIn_No_INn) = 0 Then
                                    Lbl.Visible = False
                                End If
                            End If
                        Next Lbl2
                    Else
                        ' The first input found with a code other than 99 marks the end of the
                        ' trailing run.
                        LastUsedInput = True
                    End If
                End If
            Next LastUsedInputNumber

        Catch ex As Exception
            If False Then MsgBox("LoadDigIn_SetLabelsVisible() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub

    Private Sub LoadDigOut_SetLabelsVisible()

    End Sub

#End Region

#Region "sim pin number"
    ' for the sim pin number initilazation
    Public Function InitGSMPinNumber() As Byte
        ' Always returns 1; the only other effect is copying element 11 of SRegParam into the SIM
        ' PIN box.
        InitGSMPinNumber = 1

        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString()
    End Function
#End Region

End Class
End Namespace
