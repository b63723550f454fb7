' Writes device counters and multi-load settings over the Modbus register helpers, and fills the
' digital input and output status labels on the SCADA pages. Each write stages its data in the
' shared MBWrRegBuf or MBRegisterDataVar, calls SetMBVars to pick the target register, and then
' runs Glb_WriteMultiRegister or Glb_WriteSingleRegister, so that order must be kept. The label
' code first collects designer labels into index lists by the number at the end of each label's
' name. Later refresh passes write text and colour through those lists, so
' InitDigitalOutputScadaNames must run before UpdateDigitalOutputScadaState. DeviceType decides
' which panels and configuration tables are enabled and which status tables colour each input.
Imports System.IO.Ports
Imports System
Imports System.Drawing.FontFamily
Imports System.IO.IsolatedStorage
Imports IO = System.IO
Imports System.Resources
Imports System.Data.SqlClient
Imports System.Object
Imports System.Text
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "RS-485 Device - MainFrm Code"

#Region "Property - D500MK2 - Non - Booting Section"

    ''' <summary>
    ''' Runs a three-step sequence and returns True only when every step returns 1: unlock
    ''' configuration writes, write the 32-bit value to the two registers at 0xC00, then write the
    ''' fixed word 0xAAAA to Addr. A failure at any step stops the sequence and the later steps are
    ''' not sent. Unlike the run-hours writer, this method has no Try block, so exceptions from the
    ''' helpers reach the caller.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UInt16, ByVal value As UInt32) As Boolean
        Dim FuncRet As Integer
        Dim LclFuncRetValue As Int16

        ' The value registers are written only after the unlock call returns 1; any other result
        ' returns False at once.
        FuncRet = UnLockDevCnfgWrPassWord()

        If (FuncRet = 1) Then
            'Write the two U_INT registers with calculated value
            MBWrRegBuf(1) = CType(((value >> 16) And &HFFFF), UInt16)
            MBWrRegBuf(0) = CType((value And &HFFFF), UInt16)

            ' Sets start address 0xC00 and a count of 2, so the multi-register write below sends
            ' both staged words from MBWrRegBuf.
            SetMBVars(&HC00, 2, 1)
            FuncRet = Glb_WriteMultiRegister()

            If (FuncRet = 1) Then
                ' The single-register write sends MBRegisterDataVar, so this value must be set
                ' before SetMBVars and the write call.
                MBRegisterDataVar = &HAAAA
                SetMBVars(Addr, 1, 1)
                LclFuncRetValue = Glb_WriteSingleRegister()

                ' Only 1 (MB_OK) means success; busy, no response and other codes are failures.
                If (LclFuncRetValue = 1) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Uses the same unlock, stage-at-0xC00, then 0xAAAA sequence as WriteMainsCounters, with the
    ''' target fixed at 0x2018. Any exception in the sequence is caught and returned as False.
    ''' Example: 70000 hours = 0x00011170 is staged as slot 1 = 0x0001 and slot 0 = 0x1170.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        Dim FuncRet As Integer
        Dim LclFuncRetValue As Int16

        Try

            FuncRet = UnLockDevCnfgWrPassWord()

            If (FuncRet = 1) Then
                'Write the two U_INT registers with calculated value
                MBWrRegBuf(1) = CType(((Hours >> 16) And &HFFFF), UInt16)
                MBWrRegBuf(0) = CType((Hours And &HFFFF), UInt16)

                SetMBVars(&HC00, 2, 1)
                FuncRet = Glb_WriteMultiRegister()

                If (FuncRet = 1) Then
                    MBRegisterDataVar = &HAAAA
                    SetMBVars(&H2018, 1, 1)
                    LclFuncRetValue = Glb_WriteSingleRegister()

                    If (LclFuncRetValue = 1) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends a single register write of Hours to 0x2005 with no unlock step first. The UInt16
    ''' parameter limits the value to 0–65535. Returns True only when the write returns 1, and False
    ''' on any other code or on an exception.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean
        Dim LclFuncRetValue As Int16

        Try

            MBRegisterDataVar = Hours
            SetMBVars(&H2005, 1, 1)
            LclFuncRetValue = Glb_WriteSingleRegister()

            If (LclFuncRetValue = 1) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Refreshes text and colour of the 40 output status labels from DigOUTSts through the
    ''' ExtDigOut state tables. Output n (0-based) is shown in list slot n+1 because slot 0 is never
    ''' mapped to a label. The lists must already be filled by InitDigitalOutputScadaNames, or the
    ''' indexing fails.
    ''' </summary>
    Private Sub UpdateDigitalOutputScadaState()
        Dim CounterVar As Integer

        For CounterVar = 0 To 39 Step 1
            ScadaOutputControlState(CounterVar + 1).Text = ExtDigOut_State_String(DigOUTSts(CounterVar))
            ScadaOutputControlState(CounterVar + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(CounterVar))
        Next

    End Sub

    Private Sub InitDigitalOutputScadaNames()
        Dim CounterVar As Integer
        Dim OuputArrayLabel As Control, OuputStateLabel As Control
        Dim FirstStr As String, FirstNum As String
        Dim SecondStr As String, SecondtNum As String

        ' Adds 41 placeholder controls (0 to 40) to each list so that slots 1–40 exist before
        ' labels are placed by index. The Count check means the lists are built once and a repeat
        ' call does not grow them.
        If (ScadaOutputControlArry.Count < 40) Then

            For CounterVar = 0 To 40 Step 1
                OuputArrayLabel = New Control()
                OuputStateLabel = New Control()

                ScadaOutputControlArry.Add(OuputArrayLabel)
                ScadaOutputControlState.Add(OuputStateLabel)
            Next

        End If

        ' Each label name carries its slot number after the 15-character prefix, so
        ' "Lbl_Output_fnc_7" yields "7" and fills slot 7. A suffix that is not an integer makes
        ' CType throw, and a number above 40 is outside the list; this method has no Try block.
        For Each ctl As Control In Panel_Output_1.Controls

            If (ctl.Name.Contains("Lbl_Output_fnc_")) Then
                FirstStr = ctl.Name
                FirstNum = FirstStr.Substring(15, FirstStr.Length - 15)
                ScadaOutputControlArry(CType(FirstNum, Integer)) = ctl

            ElseIf (ctl.Name.Contains("Lbl_Output_stt_")) Then
                SecondStr = ctl.Name
                SecondtNum = SecondStr.Substring(15, SecondStr.Length - 15)
                ScadaOutputControlState(CType(SecondtNum, Integer)) = ctl

            End If

        Next

        ' Labels are placed by the number in their name, not by the panel they sit in, so the
        ' split across the three panels does not change the slot order.
        For Each ctl As Control In Panel_Output_2.Controls

            If (ctl.Name.Contains("Lbl_Output_fnc_")) Then
                FirstStr = ctl.Name
                FirstNum = FirstStr.Substring(15, FirstStr.Length - 15)
                ScadaOutputControlArry(CType(FirstNum, Integer)) = ctl

            ElseIf (ctl.Name.Contains("Lbl_Output_stt_")) Then
                SecondStr = ctl.Name
                SecondtNum = SecondStr.Substring(15, SecondStr.Length - 15)
                ScadaOutputControlState(CType(SecondtNum, Integer)) = ctl

            End If

        Next

        For Each ctl As Control In Panel_Output_3.Controls

            If (ctl.Name.Contains("Lbl_Output_fnc_")) Then
                FirstStr = ctl.Name
                FirstNum = FirstStr.Substring(15, FirstStr.Length - 15)
                ScadaOutputControlArry(CType(FirstNum, Integer)) = ctl

            ElseIf (ctl.Name.Contains("Lbl_Output_stt_")) Then
                SecondStr = ctl.Name
                SecondtNum = SecondStr.Substring(15, SecondStr.Length - 15)
                ScadaOutputControlState(CType(SecondtNum, Integer)) = ctl

            End If

        Next

        ' Each output's label text comes from AlarmsStringForOutPuts, indexed by that output's
        ' configured function code in OutCnfgPar. Its state text and colour come from DigOUTSts,
        ' as in UpdateDigitalOutputScadaState.
        For CounterVar = 0 To 39 Step 1

            ScadaOutputControlArry(CounterVar + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(CounterVar))
            ScadaOutputControlState(CounterVar + 1).Text = ExtDigOut_State_String(DigOUTSts(CounterVar))
            ScadaOutputControlState(CounterVar + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(CounterVar))

        Next

    End Sub

    ''' <summary>
    ''' Uses the same slot scheme as the outputs, with 45 slots (0 to 44) and the 14-character
    ''' prefixes "Lbl_Input_fnc_" and "Lbl_Input_stt_". For example, "Lbl_Input_stt_12" fills state
    ''' slot 12.
    ''' </summary>
    Private Sub InitDigitalInputScadaNames()
        Dim CounterVar As Integer
        Dim OuputArrayLabel As Control, OuputStateLabel As Control
        Dim FirstStr As String, FirstNum As String
        Dim SecondStr As String, SecondtNum As String

        If (ScadaInputControlArry.Count < 44) Then   'Max digital ScadaInputs
            For CounterVar = 0 To 44 Step 1
                OuputArrayLabel = New Control()
                OuputStateLabel = New Control()

                ScadaInputControlArry.Add(OuputArrayLabel)
                ScadaInputControlState.Add(OuputStateLabel)
            Next
        End If

        For Each ctl As Control In Panel_Input_1.Controls
            If (ctl.Name.Contains("Lbl_Input_fnc_")) Then
                FirstStr = ctl.Name
                FirstNum = FirstStr.Substring(14, FirstStr.Length - 14)
                ScadaInputControlArry(CType(FirstNum, Integer)) = ctl

            ElseIf (ctl.Name.Contains("Lbl_Input_stt_")) Then
                SecondStr = ctl.Name
                SecondtNum = SecondStr.Substring(14, SecondStr.Length - 14)
                ScadaInputControlState(CType(SecondtNum, Integer)) = ctl

            End If

        Next

        For Each ctl As Control In Panel_Input_2.Controls
            If (ctl.Name.Contains("Lbl_Input_fnc_")) Then
                FirstStr = ctl.Name
                FirstNum = FirstStr.Substring(14, FirstStr.Length - 14)
                ScadaInputControlArry(CType(FirstNum, Integer)) = ctl

            ElseIf (ctl.Name.Contains("Lbl_Input_stt_")) Then
                SecondStr = ctl.Name
                SecondtNum = SecondStr.Substring(14, SecondStr.Length - 14)
                ScadaInputControlState(CType(SecondtNum, Integer)) = ctl

            End If

        Next

        For Each ctl As Control In Panel_Input_3.Controls
            If (ctl.Name.Contains("Lbl_Input_fnc_")) Then
                FirstStr = ctl.Name
                FirstNum = FirstStr.Substring(14, FirstStr.Length - 14)
                ScadaInputControlArry(CType(FirstNum, Integer)) = ctl

            ElseIf (ctl.Name.Contains("Lbl_Input_stt_")) Then
                SecondStr = ctl.Name
                SecondtNum = SecondStr.Substring(14, SecondStr.Length - 14)
                ScadaInputControlState(CType(SecondtNum, Integer)) = ctl

            End If

        Next

        ' Panels 4 to 6 repeat the same name-to-slot mapping; a label fills the slot given by its
        ' suffix whichever panel holds it.
        For Each ctl As Control In Panel_Input_4.Controls
            If (ctl.Name.Contains("Lbl_Input_fnc_")) Then
                FirstStr = ctl.Name
                FirstNum = FirstStr.Substring(14, FirstStr.Length - 14)
                ScadaInputControlArry(CType(FirstNum, Integer)) = ctl

            ElseIf (ctl.Name.Contains("Lbl_Input_stt_")) Then
                SecondStr = ctl.Name
                SecondtNum = SecondStr.Substring(14, SecondStr.Length - 14)
                ScadaInputControlState(CType(SecondtNum, Integer)) = ctl

            End If

        Next

        For Each ctl As Control In Panel_Input_5.Controls
            If (ctl.Name.Contains("Lbl_Input_fnc_")) Then
                FirstStr = ctl.Name
                FirstNum = FirstStr.Substring(14, FirstStr.Length - 14)
                ScadaInputControlArry(CType(FirstNum, Integer)) = ctl

            ElseIf (ctl.Name.Contains("Lbl_Input_stt_")) Then
                SecondStr = ctl.Name
                SecondtNum = SecondStr.Substring(14, SecondStr.Length - 14)
                ScadaInputControlState(CType(SecondtNum, Integer)) = ctl

            End If

        Next

        For Each ctl As Control In Panel_Input_6.Controls
            If (ctl.Name.Contains("Lbl_Input_fnc_")) Then
                FirstStr = ctl.Name
                FirstNum = FirstStr.Substring(14, FirstStr.Length - 14)
                ScadaInputControlArry(CType(FirstNum, Integer)) = ctl

            ElseIf (ctl.Name.Contains("Lbl_Input_stt_")) Then
                SecondStr = ctl.Name
                SecondtNum = SecondStr.Substring(14, SecondStr.Length - 14)
                ScadaInputControlState(CType(SecondtNum, Integer)) = ctl

            End If

        Next

        ' Only panel 2 is disabled, and only for DeviceType 2. Its labels are still mapped above
        ' and updated by the loop below.
        If (DeviceType = 2) Then Panel_Input_2.Enabled = False Else Panel_Input_2.Enabled = True

        ' All 44 function labels receive a name from CheckDigitalInputScadaName. Which status
        ' table colours each state label, and which slot it goes to, depends on DeviceType.
        For CounterVar = 0 To 43 Step 1

            ScadaInputControlArry(CounterVar + 1).Text = CheckDigitalInputScadaName(CounterVar)
            ' For DeviceType 1, inputs 0–11 use the standard DigINSts tables and inputs 12–43 use
            ' the extension tables. In both cases input n is shown in slot n+1.
            If (DeviceType = 1) Then

                If (CounterVar < 12) Then           'Standar device
                    ScadaInputControlState(CounterVar + 1).Text = DigINStsStr(DigINSts(CounterVar))
                    ScadaInputControlState(CounterVar + 1).BackColor = DigINStsColor(DigINSts(CounterVar))
                Else                                'Extension device
                    ScadaInputControlState(CounterVar + 1).Text = ExtDigIn_State_String(DigINSts(CounterVar))
                    ScadaInputControlState(CounterVar + 1).BackColor = ExtDigIn_State_Color(DigINSts(CounterVar))
                End If

            Else                                    'DeviceType = 0 MINIDRAWER or Unknwn

                ' Any DeviceType other than 1, including 2, takes this branch. Inputs 0–7 fill
                ' slots 1–8 from the standard tables. Inputs 8–39 use the extension tables and are
                ' written four slots further on, so input 8 goes to slot 13 and input 39 to slot
                ' 44. Inputs 40–43 get no state update, and state slots 9–12 are not written here.
                If (CounterVar < 8) Then                                                                     ' Standard device digital inputs
                    ScadaInputControlState(CounterVar + 1).Text = DigINStsStr(DigINSts(CounterVar))
                    ScadaInputControlState(CounterVar + 1).BackColor = DigINStsColor(DigINSts(CounterVar))
                ElseIf (CounterVar < 40) Then                                                                ' Extension devices digital inputs
                    ScadaInputControlState(CounterVar + 1 + 4).Text = ExtDigIn_State_String(DigINSts(CounterVar))
                    ScadaInputControlState(CounterVar + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(CounterVar))
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Decodes the input's configuration word with ParseInputData. Function code 0 returns the user
    ''' text for that input: inputs 0–11 come from CnfgInStr1Prm, 12–23 from CnfgInStr2Prm, 24–35
    ''' from CnfgInStr3Prm and 36–43 from CnfgInStr4Prm. Any other code returns the trimmed
    ''' DigINDefStr entry for that code. With function 0 and an input number outside 0–43, no case
    ''' matches and the empty string is returned.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        Dim Inp9001Hex As UInt16
        Dim InputData As INDataPars

        Dim StrDigitalInput As String = ""

        '' Read the input and function
        Inp9001Hex = CnfgIOPrm.DigINParam(InputNumber)
        InputData = ParseInputData(Inp9001Hex)

        If InputData.InpFunc = 0 Then

            Select Case InputNumber
                Case 0
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN01Str)

                Case 1
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN02Str)

                Case 2
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN03Str)

                Case 3
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN04Str)

                Case 4
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN05Str)

                Case 5
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN06Str)

                Case 6
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN07Str)

                Case 7
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN08Str)

                Case 8
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN09Str)

                Case 9
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN10Str)

                Case 10
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN11Str)

                Case 11
                    StrDigitalInput = ChrToStr(CnfgInStr1Prm.DigIN12Str)

                Case 12
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN13Str)

                Case 13
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN14Str)

                Case 14
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN15Str)

                Case 15
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN16Str)

                Case 16
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN17Str)

                Case 17
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN18Str)

                Case 18
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN19Str)

                Case 19
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN20Str)

                Case 20
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN21Str)

                Case 21
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN22Str)

                Case 22
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN23Str)

                Case 23
                    StrDigitalInput = ChrToStr(CnfgInStr2Prm.DigIN24Str)

                Case 24
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN25Str)

                Case 25
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN26Str)

                Case 26
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN27Str)

                Case 27
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN28Str)

                Case 28
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN29Str)

                Case 29
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN30Str)

                Case 30
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN31Str)

                Case 31
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN32Str)

                Case 32
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN33Str)

                Case 33
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN34Str)

                Case 34
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN35Str)

                Case 35
                    StrDigitalInput = ChrToStr(CnfgInStr3Prm.DigIN36Str)

                Case 36
                    StrDigitalInput = ChrToStr(CnfgInStr4Prm.DigIN37Str)

                Case 37
                    StrDigitalInput = ChrToStr(CnfgInStr4Prm.DigIN38Str)

                Case 38
                    StrDigitalInput = ChrToStr(CnfgInStr4Prm.DigIN39Str)

                Case 39
                    StrDigitalInput = ChrToStr(CnfgInStr4Prm.DigIN40Str)

                Case 40
                    StrDigitalInput = ChrToStr(CnfgInStr4Prm.DigIN41Str)

                Case 41
                    StrDigitalInput = ChrToStr(CnfgInStr4Prm.DigIN42Str)

                Case 42
                    StrDigitalInput = ChrToStr(CnfgInStr4Prm.DigIN43Str)

                Case 43
                    StrDigitalInput = ChrToStr(CnfgInStr4Prm.DigIN44Str)

            End Select

        Else

            ' Appending to the empty string works the same as assigning. The function code is used
            ' directly as the index into DigINDefStr.
            StrDigitalInput += ModBusRam.DigINDefStr(InputData.InpFunc).ToString().Trim()

        End If

        Return StrDigitalInput

    End Function

    Private Sub LoadDigIn_Labels()

    End Sub

    Private Sub LoadDigOut_Labels()

    End Sub

    ''' <summary>
    ''' DeviceType 1 or 2 enables the second standard input table and all four extension input
    ''' tables; any other type disables all five. An exception is shown only when TraceOnFLAG is
    ''' set; otherwise it is dropped silently.
    ''' </summary>
    Private Sub DigitalInputsEnabledByDeviceType()
        Dim ex As Exception

        Try

            If ((DeviceType = 1) Or (DeviceType = 2)) Then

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

        Catch ex

            If (TraceOnFLAG = True) Then
                MsgBox(" DigitalInputsEnabledByDeviceType()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' DeviceType 1 and DeviceType 2 enable the same three output tables (two extension tables and
    ''' the LED table), so the two branches have the same effect. Any other type disables all three.
    ''' </summary>
    Private Sub DigitalOutputsEnabledByDeviceType()
        Dim ex As Exception

        Try

            If (DeviceType = 1) Then

                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = True

                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = True
            ElseIf (DeviceType = 2) Then            'TBW

                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = True

                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = True
            Else

                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = False
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = False

                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = False
            End If

        Catch ex

            If (TraceOnFLAG = True) Then
                MsgBox(" DigitalOutputsEnabledByDeviceType()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Makes two passes over the labels of the input SCADA page. The first pass shows the function,
    ''' state and number labels of all 44 inputs. The second pass, going from input 44 downward,
    ''' hides the three labels of each input whose function code is 99 and stops at the first input
    ''' with any other code. Example: if inputs 41–44 are 99 and input 40 is not, 41–44 are hidden,
    ''' while a 99 at input 20 stays visible.
    ''' </summary>
    Private Sub LoadDigIn_SetLabelsVisible()
        Dim ctl As Windows.Forms.Control
        Dim lbl As System.Windows.Forms.Label
        Dim ctlFncStrName As String
        Dim ctlStsStrName As String
        Dim ctlInpNumStrName As String
        Dim InpNo As Integer

        Dim IsNotVisible As Boolean

        Dim InIndex As Int32
        Dim InpParNum As Int32
        Dim InpConfParam As Int32
        Dim InpCode As Int32

        Dim ctlFncStrName2 As String
        Dim ctlStsStrName2 As String
        Dim ctlInpNumStrName2 As String

        Dim ex As Exception

        Try

            ' Set to True here so that it matches the visibility pass below, which shows every
            ' input label.
            DigIN_ScadaData_LabelVisible_state = True       'At this point make visible all input control labels

            'Reset the visibility of all the input control labels at the scada page
            For InpNo = 1 To 44

                ctlFncStrName = "Lbl_DigIN_Fnc_IN" + InpNo.ToString()
                ctlStsStrName = "Lbl_DigIN_Sts_IN" + InpNo.ToString()
                ctlInpNumStrName = "Lbl_DigIn_No_IN" + InpNo.ToString()

                ' Labels are looked up inside the first child control of the tab page, not the tab
                ' page itself. The whole collection is scanned once for each input number.
                For Each ctl In TbPg_DigINScd.Controls.Item(0).Controls

                    If (TypeOf (ctl) Is Label) Then
                        lbl = CType(ctl, System.Windows.Forms.Label)

                        If (String.Compare(ctl.Name, ctlFncStrName) = 0) Then
                            lbl.Visible = True

                        ElseIf (String.Compare(ctl.Name, ctlStsStrName) = 0) Then
                            lbl.Visible = True

                        ElseIf (String.Compare(ctl.Name, ctlInpNumStrName) = 0) Then
                            lbl.Visible = True

                        End If

                    End If

                Next

            Next

            'Check if we have input mapped as NOT_IN_USE starting from the last up to the first one.
            'In this case make tha last label NOT_IN_USE not visible at scada page and for the rest of the 2 labels
            IsNotVisible = False
            For InIndex = 44 To 1 Step -1

                ' Once an input with a function code other than 99 has been found, no
                ' lower-numbered input is checked.
                If (IsNotVisible = True) Then Exit For

                InpParNum = (InIndex - 1)
                InpConfParam = InCnfgPar(InpParNum)
                ' The &H7F mask keeps bits 0–6 only. For example, a parameter of 0xE3 masks to
                ' 0x63 = 99, and that input's labels are hidden.
                InpCode = (InpConfParam And &H7F)                   'Keep only digital input function code

                If (InpCode = 99) Then
                    ctlFncStrName2 = "Lbl_DigIN_Fnc_IN" + (InIndex).ToString()
                    ctlStsStrName2 = "Lbl_DigIN_Sts_IN" + (InIndex).ToString()
                    ctlInpNumStrName2 = "Lbl_DigIn_No_IN" + (InIndex).ToString()

                    For Each ctl In TbPg_DigINScd.Controls.Item(0).Controls
                        If (TypeOf (ctl) Is Label) Then
                            lbl = CType(ctl, System.Windows.Forms.Label)

                            If (String.Compare(ctl.Name, ctlFncStrName2) = 0) Then
                                lbl.Visible = False

                            ElseIf (String.Compare(ctl.Name, ctlStsStrName2) = 0) Then
                                lbl.Visible = False

                            ElseIf (String.Compare(ctl.Name, ctlInpNumStrName2) = 0) Then
                                lbl.Visible = False

                            End If
                        End If

                    Next

                Else
                    IsNotVisible = True

                End If

            Next

        Catch ex

            If (TraceOnFLAG = True) Then
                MsgBox("LoadDigIn_SetLabelsVisible() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try
    End Sub

    Private Sub LoadDigOut_SetLabelsVisible()

    End Sub

    ''' <summary>
    ''' Always returns 1. The only work it does is copy SRegParam(11) into the SIM PIN text box.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte
        InitGSMPinNumber = 1

        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString()

    End Function

    ''' <summary>
    ''' Writes 11 registers starting at 0x1DB. Slots 0, 1 and 7–10 come from the form's numeric
    ''' boxes, and slots 2–6 come from GensetMultiLoadParameters. Returns 1 on success and 255
    ''' otherwise. A box value below 0 or above 65535 makes Convert.ToUInt16 throw, which reaches
    ''' the Catch block and also returns 255 without sending anything.
    ''' </summary>
    Private Function SetDeviceMultiLoadValuesToDevice() As Byte
        Dim FuncRet As Int16
        Dim ex As Exception

        Try
            'Set the Values to the Write Buffer Array
            MBWrRegBuf(0) = System.Convert.ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            MBWrRegBuf(1) = System.Convert.ToUInt16(NumUpDwn_MultiLoadAdd.Value)

            ' Slots 2 to 6 have no box here: they go back as last read into GensetMultiLoadParameters.
            MBWrRegBuf(2) = System.Convert.ToUInt16(GensetMultiLoadParameters(2))
            MBWrRegBuf(3) = System.Convert.ToUInt16(GensetMultiLoadParameters(3))
            MBWrRegBuf(4) = System.Convert.ToUInt16(GensetMultiLoadParameters(4))
            MBWrRegBuf(5) = System.Convert.ToUInt16(GensetMultiLoadParameters(5))
            MBWrRegBuf(6) = System.Convert.ToUInt16(GensetMultiLoadParameters(6))
            MBWrRegBuf(7) = System.Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            MBWrRegBuf(8) = System.Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)

            MBWrRegBuf(9) = System.Convert.ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            MBWrRegBuf(10) = System.Convert.ToUInt16(NumUpDwn_MultiLoadAddWait.Value)

            'Set the User Button settings
            SetMBVars(&H1DB, 11, 1)
            ' Sends all 11 staged words in one multi-register write, so a partial set is never
            ' sent from this method.
            FuncRet = Glb_WriteMultiRegister()

            ' Only 1 is success, as in the counter writes: 2, 3, 4, 9 and 255 are failures.
            If (FuncRet = 1) Then
                SetDeviceMultiLoadValuesToDevice = 1
            Else
                SetDeviceMultiLoadValuesToDevice = 255
            End If

        Catch ex

            If (TraceOnFLAG = True) Then
                MsgBox("SetDeviceMultiLoadValuesToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            SetDeviceMultiLoadValuesToDevice = 255
        End Try

    End Function

#End Region

End Class
End Namespace
