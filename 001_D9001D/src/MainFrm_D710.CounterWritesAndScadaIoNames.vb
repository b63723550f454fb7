' Sends counter and multi-load values to a connected device through the shared register buffer and
' write helpers, and binds the SCADA labels for digital inputs and outputs to their live states.
' Counter writes always go in the same order: unlock configuration writes with a password, place a
' 32-bit value as two 16-bit words in MBWrRegBuf and write them to register 3072, then write the
' fixed value 43690 to a target register through MBRegisterDataVar. The SCADA setup methods fill
' index-addressed lists of controls from the numeric suffix of label names found in the panels,
' then paint each label's text and colour from the state and configuration arrays. DeviceType
' decides which panels and configuration tables are enabled and how input states map onto labels.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when all three steps report 1: the password unlock, the two-word write to
    ''' 3072 and the single write of 43690 to Addr; the first failing step ends the sequence with
    ''' False. There is no Try here, so an exception from a helper reaches the caller.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UInt16, ByVal value As UInt32) As Boolean
        Dim Result As Integer

        Result = UnLockDevCnfgWrPassWord()
        ' A return of 1 from the write helpers is success; any other value is failure.
        If Result = 1 Then
            ' High word goes to index 1 and low word to index 0; for example value 74565 (&H12345)
            ' gives MBWrRegBuf(1) = 1 and MBWrRegBuf(0) = 9029 (&H2345).
            MBWrRegBuf(1) = CUShort((value >> 16) And &HFFFF)
            MBWrRegBuf(0) = CUShort(value And &HFFFF)
            ' The count of 2 matches the two words just placed in MBWrRegBuf; it must be set
            ' before Glb_WriteMultiRegister, which sends what SetMBVars selected.
            SetMBVars(3072, 2, 1)
            Result = Glb_WriteMultiRegister()
            If Result = 1 Then
                ' The single-register write takes its data from MBRegisterDataVar, so the value is
                ' set before the address is selected and the write is sent.
                MBRegisterDataVar = 43690 ' Reset Var time Erase Value
                SetMBVars(Addr, 1, 1) ' Time RAZ Variable 
                If Glb_WriteSingleRegister() = 1 Then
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
    ''' Same unlock, two-word write and 43690 sequence as WriteMainsCounters, but the second write
    ''' always targets 8216, and any exception is turned into False.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        Dim Result As Integer

        Try
            Result = UnLockDevCnfgWrPassWord()
            If Result = 1 Then
                MBWrRegBuf(1) = CUShort((Hours >> 16) And &HFFFF)
                MBWrRegBuf(0) = CUShort(Hours And &HFFFF)
                SetMBVars(3072, 2, 1)
                Result = Glb_WriteMultiRegister()
                If Result = 1 Then
                    MBRegisterDataVar = 43690 ' Reset Var time Erase Value
                    SetMBVars(8216, 1, 1) ' Time RAZ Variable 
                    If Glb_WriteSingleRegister() = 1 Then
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
    ''' Writes a 16-bit hours value straight to register 8197 with no password unlock and no
    ''' two-word step; the UInt16 parameter limits the value to 0–65535.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean

        Try
            MBRegisterDataVar = Hours
            SetMBVars(8197, 1, 1) ' Run Hours to Variable 
            If Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Refreshes only the colours of the 40 output state labels; output C (0-based) is shown on
    ''' list entry C + 1. It expects the lists filled by InitDigitalOutputScadaNames, otherwise
    ''' entries up to 40 may not exist.
    ''' </summary>
    Private Sub UpdateDigitalOutputScadaState()
        Dim C As Integer = 0

        Do
            ScadaOutputControlState(C + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(C))
            C += 1
        Loop Until C > 39
    End Sub

    Private Sub InitDigitalOutputScadaNames()
        Dim C As Integer = 0
        Dim cnt2 As Integer
        Dim CTRLState As Control
        Dim lbl As Control
        Dim teststr As String

        ' Adds 41 placeholder controls (cnt2 runs 0 to 40) so indexes up to 40 are valid before
        ' real labels replace them; entry 0 is never matched by a label name and keeps its
        ' placeholder.
        If ScadaOutputControlArry.Count < 40 Then
            cnt2 = 0
            Do
                CTRLState = New Control
                lbl = New Control
                ScadaOutputControlArry.Add(CTRLState)
                ScadaOutputControlState.Add(lbl)
                cnt2 += 1
            Loop Until cnt2 > 40
        End If

        ' "Lbl_Output_fnc_" is 15 characters, so Substring(15) leaves the number;
        ' "Lbl_Output_fnc_7" puts that label in slot 7. A suffix that is not numeric makes CInt
        ' throw, and a number above 40 is out of range.
        For Each lbl In Panel_Output_1.Controls
            If lbl.Name.Contains("Lbl_Output_fnc_") Then
                teststr = lbl.Name.Substring(15, lbl.Name.Length - 15)
                ScadaOutputControlArry(CInt(teststr)) = lbl
            ElseIf lbl.Name.Contains("Lbl_Output_stt_") Then
                teststr = lbl.Name.Substring(15, lbl.Name.Length - 15)
                ScadaOutputControlState(CInt(teststr)) = lbl
            End If
        Next

        For Each lbl In Panel_Output_2.Controls
            If lbl.Name.Contains("Lbl_Output_fnc_") Then
                teststr = lbl.Name.Substring(15, lbl.Name.Length - 15)
                ScadaOutputControlArry(CInt(teststr)) = lbl
            ElseIf lbl.Name.Contains("Lbl_Output_stt_") Then
                teststr = lbl.Name.Substring(15, lbl.Name.Length - 15)
                ScadaOutputControlState(CInt(teststr)) = lbl
            End If
        Next

        For Each lbl In Panel_Output_3.Controls
            If lbl.Name.Contains("Lbl_Output_fnc_") Then
                teststr = lbl.Name.Substring(15, lbl.Name.Length - 15)
                ScadaOutputControlArry(CInt(teststr)) = lbl
            ElseIf lbl.Name.Contains("Lbl_Output_stt_") Then
                teststr = lbl.Name.Substring(15, lbl.Name.Length - 15)
                ScadaOutputControlState(CInt(teststr)) = lbl
            End If
        Next

        ' Output C is drawn on label C + 1: function text comes from its OutCnfgPar entry, while
        ' state text and colour come from DigOUTSts.
        C = 0

        Do
            ScadaOutputControlArry(C + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(C))
            ScadaOutputControlState(C + 1).Text = ExtDigOut_State_String(DigOUTSts(C))
            ScadaOutputControlState(C + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(C))
            C += 1
        Loop Until C > 39
    End Sub
    Private Sub InitDigitalInputScadaNames()
        Dim C As Integer
        Dim CTRLArry As Control
        Dim CTRLState As Control
        Dim lbl As Control
        Dim teststr As String

        ' Adds 45 placeholders (C runs 0 to 44) so label numbers 1 to 44 can be stored by index.
        If ScadaInputControlArry.Count < 44 Then
            C = 0
            Do
                CTRLArry = New Control
                CTRLState = New Control
                ScadaInputControlArry.Add(CTRLArry)
                ScadaInputControlState.Add(CTRLState)
                C += 1
            Loop Until C > 44
        End If


        ' "Lbl_Input_fnc_" is 14 characters, so Substring(14) yields the label number;
        ' "Lbl_Input_stt_12" becomes state slot 12. Each of the six panels is scanned the same
        ' way.
        For Each lbl In Panel_Input_1.Controls
            If lbl.Name.Contains("Lbl_Input_fnc_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlArry(CInt(teststr)) = lbl
            ElseIf lbl.Name.Contains("Lbl_Input_stt_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlState(CInt(teststr)) = lbl
            End If
        Next

        For Each lbl In Panel_Input_2.Controls
            If lbl.Name.Contains("Lbl_Input_fnc_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlArry(CInt(teststr)) = lbl
            ElseIf lbl.Name.Contains("Lbl_Input_stt_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlState(CInt(teststr)) = lbl
            End If
        Next

        For Each lbl In Panel_Input_3.Controls
            If lbl.Name.Contains("Lbl_Input_fnc_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlArry(CInt(teststr)) = lbl
            ElseIf lbl.Name.Contains("Lbl_Input_stt_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlState(CInt(teststr)) = lbl
            End If
        Next

        For Each lbl In Panel_Input_4.Controls
            If lbl.Name.Contains("Lbl_Input_fnc_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlArry(CInt(teststr)) = lbl
            ElseIf lbl.Name.Contains("Lbl_Input_stt_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlState(CInt(teststr)) = lbl
            End If
        Next

        For Each lbl In Panel_Input_5.Controls
            If lbl.Name.Contains("Lbl_Input_fnc_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlArry(CInt(teststr)) = lbl
            ElseIf lbl.Name.Contains("Lbl_Input_stt_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlState(CInt(teststr)) = lbl
            End If
        Next

        For Each lbl In Panel_Input_6.Controls
            If lbl.Name.Contains("Lbl_Input_fnc_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlArry(CInt(teststr)) = lbl
            ElseIf lbl.Name.Contains("Lbl_Input_stt_") Then
                teststr = lbl.Name.Substring(14, lbl.Name.Length - 14)
                ScadaInputControlState(CInt(teststr)) = lbl
            End If
        Next

        ' Only DeviceType 2 disables the second input panel; every other type enables it.
        If DeviceType = 2 Then
            Panel_Input_2.Enabled = False
        Else
            Panel_Input_2.Enabled = True
        End If

        C = 0

        Do
            ' Every one of the 44 inputs gets its name text on label C + 1, whatever the device
            ' type.
            ScadaInputControlArry(C + 1).Text = CheckDigitalInputScadaName(C)
            ' For DeviceType 1, inputs 0–11 use the DigINSts text and colour tables and inputs
            ' 12–43 use the extended ones, each on label C + 1.
            If DeviceType = 1 Then
                If C < 12 Then
                    ScadaInputControlState(C + 1).Text = DigINStsStr(DigINSts(C))
                    ScadaInputControlState(C + 1).BackColor = DigINStsColor(DigINSts(C))
                Else
                    ScadaInputControlState(C + 1).Text = ExtDigIn_State_String(DigINSts(C))
                    ScadaInputControlState(C + 1).BackColor = ExtDigIn_State_Color(DigINSts(C))
                End If
            Else
                ' For other types, inputs 0–7 stay on labels 1–8, and inputs 8–39 shift by 4 onto
                ' labels 13–44 (input 8 goes to label 13). Inputs 40–43 get no state update, and
                ' labels 9–12 keep whatever state they had.
                If C < 8 Then
                    ScadaInputControlState(C + 1).Text = DigINStsStr(DigINSts(C))
                    ScadaInputControlState(C + 1).BackColor = DigINStsColor(DigINSts(C))
                ElseIf C < 40 Then
                    ScadaInputControlState(C + 1 + 4).Text = ExtDigIn_State_String(DigINSts(C))
                    ScadaInputControlState(C + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(C))
                End If

            End If
            C += 1
        Loop Until C > 43
    End Sub

    ''' <summary>
    ''' Returns the display name for a 0-based input. When the parsed function of its DigINParam
    ''' word is 0, the user string is used; otherwise the default text for that function is used,
    ''' trimmed.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        Dim retstr As String = ""
        Dim tmpword As UInt16
        Dim parsedinff As INDataPars

        tmpword = CnfgIOPrm.DigINParam(InputNumber)
        parsedinff = ParseInputData(tmpword)
        If parsedinff.InpFunc = 0 Then
            ' User strings are stored in four groups: inputs 0–11 in CnfgInStr1Prm, 12–23 in
            ' CnfgInStr2Prm, 24–35 in CnfgInStr3Prm and 36–43 in CnfgInStr4Prm. A number outside
            ' 0–43 with function 0 returns the empty retstr.
            Select Case InputNumber
                Case 0
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    retstr = ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    retstr = ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    retstr = ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    retstr = ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    retstr = ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    retstr = ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    retstr = ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    retstr = ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    retstr = ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    retstr = ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    retstr = ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
        Else
            ' retstr is still empty here, so the result is just the trimmed default text for the
            ' function code.
            retstr = retstr & DigINDefStr(parsedinff.InpFunc).ToString.Trim
        End If
        Return retstr
    End Function
    Private Sub LoadDigIn_Labels()

    End Sub

    Private Sub LoadDigOut_Labels()

    End Sub

    Private Sub DigitalInputsEnabledByDeviceType()
        Try
            ' Device types 1 and 2 enable all five input configuration tables; any other value
            ' disables them.
            If DeviceType = 1 Or DeviceType = 2 Then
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
            If False Then MsgBox(" DigitalInputsEnabledByDeviceType()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub DigitalOutputsEnabledByDeviceType()
        Try
            ' Types 1 and 2 take the same branch and enable the three output configuration tables;
            ' any other value disables them.
            If DeviceType = 1 Then
                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = True
            ElseIf DeviceType = 2 Then
                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = True
            Else
                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = False
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = False
                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = False
            End If

        Catch ex As Exception
            If False Then MsgBox(" DigitalOutputsEnabledByDeviceType()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' First makes the function, status and number labels of all 44 inputs visible, then hides the
    ''' labels of trailing inputs whose configured function is 99. Labels are searched in the first
    ''' child container of TbPg_DigINScd.
    ''' </summary>
    Private Sub LoadDigIn_SetLabelsVisible()
        Dim Ctrl As Control
        Dim DigLabel As Label
        Dim NotDone As Boolean
        Dim Cnt1 As Integer
        Dim testName As String
        Dim test2Name As String
        Dim test3Name As String
        Dim Cnt2 As Integer
        Dim testLabName As String
        Dim testLab2Name As String
        Dim testLab3Name As String

        Try
            DigIN_ScadaData_LabelVisible_state = True
            For Cnt1 = 1 To 44
                ' String.Compare is case-sensitive and exact here, so each name must match the
                ' designer name exactly, including "DigIn" in the third name. An exact match also
                ' keeps "IN1" from matching "IN10".
                testName = "Lbl_DigIN_Fnc_IN" & Cnt1.ToString
                test2Name = "Lbl_DigIN_Sts_IN" & Cnt1.ToString
                test3Name = "Lbl_DigIn_No_IN" & Cnt1.ToString
                For Each Ctrl In TbPg_DigINScd.Controls(0).Controls
                    If TypeOf Ctrl Is Label Then
                        DigLabel = CType(Ctrl, Label)
                        If String.Compare(Ctrl.Name, testName) = 0 Then
                            DigLabel.Visible = True
                        ElseIf String.Compare(Ctrl.Name, test2Name) = 0 Then
                            DigLabel.Visible = True
                        ElseIf String.Compare(Ctrl.Name, test3Name) = 0 Then
                            DigLabel.Visible = True
                        End If
                    End If
                Next Ctrl
            Next Cnt1
            ' Inputs are walked from 44 downward, and the walk stops at the first input whose
            ' function is not 99. Only a trailing run is hidden: if inputs 44 and 43 are 99 and 42
            ' is not, only 43 and 44 are hidden, even when a lower input is also 99.
            NotDone = False
            For C As Integer = 44 To 1 Step -1
                If NotDone = True Then
                    Exit For
                End If
                ' Only the low 7 bits are compared, so a config value of &HE3 (227) masks to &H63
                ' = 99 and is treated as 99.
                Cnt2 = InCnfgPar(C - 1) And &H7F
                If Cnt2 = 99 Then
                    testLabName = "Lbl_DigIN_Fnc_IN" & C.ToString
                    testLab2Name = "Lbl_DigIN_Sts_IN" & C.ToString
                    testLab3Name = "Lbl_DigIn_No_IN" & C.ToString
                    For Each Ctrl In TbPg_DigINScd.Controls(0).Controls
                        If TypeOf Ctrl Is Label Then
                            DigLabel = CType(Ctrl, Label)
                            If String.Compare(Ctrl.Name, testLabName) = 0 Then
                                DigLabel.Visible = False
                            ElseIf String.Compare(Ctrl.Name, testLab2Name) = 0 Then
                                DigLabel.Visible = False
                            ElseIf String.Compare(Ctrl.Name, testLab3Name) = 0 Then
                                DigLabel.Visible = False
                            End If

                        End If
                    Next Ctrl
                Else
                    NotDone = True
                End If
            Next C

        Catch ex As Exception
            If False Then MsgBox("LoadDigIn_SetLabelsVisible() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub LoadDigOut_SetLabelsVisible()

    End Sub

    ''' <summary>
    ''' Copies entry 11 of SRegParam, as its decimal text, into the SIM PIN masked text box; the
    ''' function always returns 1.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte
        Dim Pin As String

        Pin = CnfgPrgPrm.SRegParam(11).ToString

        MskdTxtBx_Cnfg_SimCPin.Text = Pin

        Return 1
    End Function

    ''' <summary>
    ''' Builds 11 words: the on-screen values fill indexes 0, 1 and 7–10, while the stored
    ''' GensetMultiLoadParameters entries 2–6 pass through unchanged. All 11 are written as one
    ''' block starting at register 475.
    ''' </summary>
    Private Function SetDeviceMultiLoadValuesToDevice() As Byte
        Dim result As Short

        Try

            ' Convert.ToUInt16 on the NumericUpDown Decimal rounds any fraction and throws
            ' OverflowException outside 0–65535; the Catch then returns 255.
            MBWrRegBuf(0) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            MBWrRegBuf(1) = Convert.ToUInt16(NumUpDwn_MultiLoadAdd.Value)
            MBWrRegBuf(2) = Convert.ToUInt16(GensetMultiLoadParameters(2))
            MBWrRegBuf(3) = Convert.ToUInt16(GensetMultiLoadParameters(3))
            MBWrRegBuf(4) = Convert.ToUInt16(GensetMultiLoadParameters(4))
            MBWrRegBuf(5) = Convert.ToUInt16(GensetMultiLoadParameters(5))
            MBWrRegBuf(6) = Convert.ToUInt16(GensetMultiLoadParameters(6))
            MBWrRegBuf(7) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            MBWrRegBuf(8) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            MBWrRegBuf(9) = Convert.ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            MBWrRegBuf(10) = Convert.ToUInt16(NumUpDwn_MultiLoadAddWait.Value)

            ' Set values into variables data structure 
            SetMBVars(475, 11, 1)

            result = Glb_WriteMultiRegister()
            ' The result is 1 on success and 255 on a failed write or any exception.
            If result = 1 Then
                Return 1
            Else
                Return 255
            End If

        Catch ex As Exception
            If False Then MsgBox("SetDeviceMultiLoadValuesToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 255
        End Try

    End Function

End Class
End Namespace
