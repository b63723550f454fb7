' Turns operator input and device parameters into Modbus counter writes and digital I/O SCADA
' label tables on the main form. The fuel-consumption button does not write anything itself. It
' stores the value, the target address and a request type in shared form fields and raises
' RequestPending for code that reads them. The counter write functions always write the 32-bit
' value into the two-register block at &HC00 first. They then write the &HAAAA marker to the
' counter's own address, and that second write is skipped when the first one fails. The SCADA
' setup routines map panel labels into index-addressed lists by the number at the end of each
' label name. The update routine depends on those lists already being filled.
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Management
Imports System.Windows.Forms.DataVisualization.Charting
Imports AxWMPLib

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    Private Sub Btn_SetFuelConsumption_Click(sender As System.Object, e As System.EventArgs) Handles Btn_SetFuelConsumption.Click
        ' Any exception, including a failed language-dictionary lookup, is swallowed, so the
        ' button silently does nothing in that case.
        Try
            Dim InputBoxVal As String
            Dim IntVal As UInt32 = 0

            ' InputBox returns an empty string on Cancel, and IsNumeric("") is False, so
            ' cancelling shows message 4 rather than doing nothing.
            InputBoxVal = InputBox(languageDict("SetFuelConsumptionCnt") & " :", "Rainbow Plus")
            If IsNumeric(InputBoxVal) Then
                ' Numeric text rejected by IsUint32 shows message 3, and nothing is queued.
                If (InputBoxVal.IsUint32) Then
                    ' The TryParse result is not checked because IsUint32 has already accepted the
                    ' text.
                    UInt32.TryParse(InputBoxVal, IntVal)
                    ' These four fields together make up a pending request: value, register
                    ' address, request type 13 and the pending flag. The fields are set before
                    ' RequestPending is raised, so a reader never sees the flag ahead of the data.
                    CounterSetVal = IntVal
                    CounterSetAddr = &H2019
                    RequestType = 13
                    RequestPending = True
                    ' Also sets the fast request/response flag on the Modbus layer together with
                    ' the pending request.
                    MBVariable.FastRqstRspns = True
                Else
                    MessageBox.Show(languageDict("CntrsSetClearMsg3"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(languageDict("CntrsSetClearMsg4"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch err As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when all three steps succeed: the unlock, the two-register staging write
    ''' at &amp;HC00 and the single marker write to Addr. A False result does not say which step
    ''' failed.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UInt16, ByVal value As UInt32) As Boolean
        Dim tmpret As Integer

        ' The unlock must return 1, or nothing is written at all.
        tmpret = UnLockDevCnfgWrPassWord()

        If tmpret = 1 Then

            ' Splits the 32-bit value into low word at index 0 and high word at index 1. Example:
            ' 70000 (&H11170) gives buffer(0)=&H1170 and buffer(1)=&H0001.
            MBVariable.MBWrRegBuf(1) = (value >> 16) And &HFFFF
            MBVariable.MBWrRegBuf(0) = value And &HFFFF

            ' Points the multi-register write at &HC00 for 2 registers. The same staging address
            ' is used by WriteEngineRunHoursUint32.
            MBVariable.SetMBVars(&HC00, CUShort(2), CByte(1))

            tmpret = MBVariable.Glb_WriteMultiRegister()

            If tmpret = 1 Then

                ' The marker is written only after the staged value is confirmed, so the counter
                ' register at Addr is only touched once the value is in place.
                MBVariable.MBRegisterDataVar = &HAAAA

                MBVariable.SetMBVars(Addr, CUShort(1), CByte(1))

                If MBVariable.Glb_WriteSingleRegister() = 1 Then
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
    ''' Uses the same staging-then-marker sequence as WriteMainsCounters, but takes its value from
    ''' CounterSetVal and targets &amp;H2018. No unlock call is made here.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32() As Boolean
        Dim value As UInt32
        Dim tmpret As Integer
        Try

            value = CounterSetVal

            ' tmpret is preset to 1, so the outer branch always runs and the else branch returning
            ' False is never reached.
            tmpret = 1
            If tmpret = 1 Then
                MBVariable.MBWrRegBuf(1) = (value >> 16) And &HFFFF
                MBVariable.MBWrRegBuf(0) = value And &HFFFF

                MBVariable.SetMBVars(&HC00, CUShort(2), CByte(1))
                tmpret = MBVariable.Glb_WriteMultiRegister()

                If tmpret = 1 Then
                    MBVariable.MBRegisterDataVar = &HAAAA
                    MBVariable.SetMBVars(&H2018, CUShort(1), CByte(1))
                    If MBVariable.Glb_WriteSingleRegister() = 1 Then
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
    ''' Writes a 16-bit value directly to the single register &amp;H2005, with no staging block and
    ''' no marker write. Values above 65535 cannot be passed in.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean
        Try
            MBVariable.MBRegisterDataVar = Hours

            MBVariable.SetMBVars(&H2005, CUShort(1), CUShort(1))
            If MBVariable.Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Refreshes only the state labels (text and colour) for outputs 1 to 40 from DigOUTSts(0..39).
    ''' InitDigitalOutputScadaNames must have run first so that list slots 1 to 40 exist.
    ''' </summary>
    Private Sub UpdateDigitalOutputScadaState()
        For i As Integer = 0 To 39
            ScadaOutputControlState.Item(i + 1).Text = ModBusRam.ExtDigOut_State_String(DigOUTSts(i))
            ScadaOutputControlState.Item(i + 1).BackColor = ModBusRam.ExtDigOut_State_Color(DigOUTSts(i))
        Next
    End Sub


    Private Sub InitDigitalOutputScadaNames()
        ' Pads both lists with 41 placeholder controls so that slots 1 to 40 can be indexed by
        ' label number. Slot 0 is never used. The Count check stops repeated calls from growing
        ' the lists again.
        If ScadaOutputControlArry.Count < 40 Then
            For i As Integer = 0 To 40
                Dim OngUitDataFuncLabel As New Control
                Dim OngUitDataStateLabel As New Control

                ScadaOutputControlArry.Add(OngUitDataFuncLabel)
                ScadaOutputControlState.Add(OngUitDataStateLabel)
            Next
        End If
        ' Each of the three output panels is scanned the same way. A label's slot depends only on
        ' its name suffix, not on which panel holds it.
        For Each ctrl As Control In Panel_Output_1.Controls
            If ctrl.Name.Contains("Lbl_Output_fnc_") Then
                ' "Lbl_Output_fnc_" and "Lbl_Output_stt_" are both 15 characters long, so the
                ' remainder is the label number. Example: "Lbl_Output_stt_27" gives "27", which
                ' replaces the placeholder in slot 27.
                Dim Numbr As String = ctrl.Name.Substring(15, (ctrl.Name.Length - 15))
                ScadaOutputControlArry.Item(Numbr) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Output_stt_") Then
                Dim Numbr As String = ctrl.Name.Substring(15, (ctrl.Name.Length - 15))
                ScadaOutputControlState.Item(Numbr) = ctrl
            End If
        Next
        For Each ctrl As Control In Panel_Output_2.Controls
            If ctrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim Numbr As String = ctrl.Name.Substring(15, (ctrl.Name.Length - 15))
                ScadaOutputControlArry.Item(Numbr) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Output_stt_") Then
                Dim Numbr As String = ctrl.Name.Substring(15, (ctrl.Name.Length - 15))
                ScadaOutputControlState.Item(Numbr) = ctrl
            End If
        Next
        For Each ctrl As Control In Panel_Output_3.Controls
            If ctrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim Numbr As String = ctrl.Name.Substring(15, (ctrl.Name.Length - 15))
                ScadaOutputControlArry.Item(Numbr) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Output_stt_") Then
                Dim Numbr As String = ctrl.Name.Substring(15, (ctrl.Name.Length - 15))
                ScadaOutputControlState.Item(Numbr) = ctrl
            End If
        Next
        ' Function names come from OutCnfgPar through AlarmsStringForOutPuts. Output i (0-based)
        ' goes to slot i+1.
        For i As Integer = 0 To 39
            ScadaOutputControlArry.Item(i + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(i))
            ScadaOutputControlState.Item(i + 1).Text = ModBusRam.ExtDigOut_State_String(DigOUTSts(i))
            ScadaOutputControlState.Item(i + 1).BackColor = ModBusRam.ExtDigOut_State_Color(DigOUTSts(i))
        Next
    End Sub

    ''' <summary>
    ''' Fills the input lists the same way as the output version, then writes names and states for
    ''' 44 inputs. How states map to label slots depends on DeviceType.
    ''' </summary>
    Private Sub InitDigitalInputScadaNames()

        ' Pads both lists with 45 placeholders, for slots 0 to 44, when fewer than 44 entries
        ' exist.
        If ScadaInputControlArry.Count < 44 Then
            For i As Integer = 0 To 44
                Dim InCnfgDataFuncLabel As New Control
                Dim InCnfgDataStateLabel As New Control

                ScadaInputControlArry.Add(InCnfgDataFuncLabel)
                ScadaInputControlState.Add(InCnfgDataStateLabel)
            Next
        End If

        For Each ctrl As Control In Panel_Input_1.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                ' "Lbl_Input_fnc_" and "Lbl_Input_stt_" are 14 characters long. Example:
                ' "Lbl_Input_fnc_5" gives "5".
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlArry.Item(Numbr) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlState.Item(Numbr) = ctrl
            End If
        Next
        For Each ctrl As Control In Panel_Input_2.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlArry.Item(Numbr) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlState.Item(Numbr) = ctrl
            End If
        Next
        For Each ctrl As Control In Panel_Input_3.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlArry.Item(Numbr) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlState.Item(Numbr) = ctrl
            End If
        Next
        For Each ctrl As Control In Panel_Input_4.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlArry.Item(Numbr) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlState.Item(Numbr) = ctrl
            End If
        Next
        For Each ctrl As Control In Panel_Input_5.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlArry.Item(Numbr) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlState.Item(Numbr) = ctrl
            End If
        Next
        For Each ctrl As Control In Panel_Input_6.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlArry.Item(Numbr) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim Numbr As String = ctrl.Name.Substring(14, (ctrl.Name.Length - 14))
                ScadaInputControlState.Item(Numbr) = ctrl
            End If
        Next
        ' DeviceType 2 disables the whole second input panel. Its labels are still mapped and
        ' written below.
        If DeviceType = 2 Then
            Panel_Input_2.Enabled = False
        Else
            Panel_Input_2.Enabled = True
        End If
        For i As Integer = 0 To 43
            ' Name labels always use slot i+1 for all 44 inputs, whatever the device type.
            ScadaInputControlArry.Item(i + 1).Text = CheckDigitalInputScadaName(i)
            ' On DeviceType 1 the first 12 inputs use the standard state text and colour tables,
            ' and inputs 13 to 44 use the extended ones.
            If DeviceType = 1 Then
                If i < 12 Then
                    ScadaInputControlState.Item(i + 1).Text = ModBusRam.DigINStsStr(DigINSts(i))
                    ScadaInputControlState.Item(i + 1).BackColor = ModBusRam.DigINStsColor(DigINSts(i))
                Else
                    ScadaInputControlState.Item(i + 1).Text = ModBusRam.ExtDigIn_State_String(DigINSts(i))
                    ScadaInputControlState.Item(i + 1).BackColor = ModBusRam.ExtDigIn_State_Color(DigINSts(i))
                End If
            Else
                ' On other device types only 8 inputs use the standard tables.
                If i < 8 Then
                    ScadaInputControlState.Item(i + 1).Text = ModBusRam.DigINStsStr(DigINSts(i))
                    ScadaInputControlState.Item(i + 1).BackColor = ModBusRam.DigINStsColor(DigINSts(i))
                ElseIf i < 40 Then
                    ScadaInputControlState.Item(i + 1 + 4).Text = ModBusRam.ExtDigIn_State_String(DigINSts(i))
                    ScadaInputControlState.Item(i + 1 + 4).BackColor = ModBusRam.ExtDigIn_State_Color(DigINSts(i))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the display name for a 0-based input. When the decoded function is 0, it uses the
    ''' per-input text stored in four string blocks. Otherwise it uses the trimmed default text for
    ''' that function number.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String

        Dim RtrnStr As String = ""

        Dim InParam As UShort = CnfgIOPrm.DigINParam(InputNumber)
        Dim InPar As INDataPars


        ' ParseInputData splits the raw 16-bit parameter. Only its InpFunc field is used here.
        InPar = ParseInputData(InParam)

        If InPar.InpFunc = 0 Then
            ' Inputs 0 to 11 are in block 1, 12 to 23 in block 2, 24 to 35 in block 3 and 36 to 43
            ' in block 4. A number outside 0 to 43 with function 0 returns an empty string.
            Select Case InputNumber
                Case 0
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)

                Case 1
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)


                Case 12
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)

                Case 24
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)

                Case 36
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)

                Case 40
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    RtrnStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select

        Else
            ' RtrnStr is still empty at this point, so += behaves like a plain assignment.
            RtrnStr += ModBusRam.DigINDefStr(InPar.InpFunc).ToString.Trim
        End If

        Return RtrnStr

    End Function

    Private Sub LoadDigIn_Labels()
    End Sub

    Private Sub LoadDigOut_Labels()

    End Sub

    ''' <summary>
    ''' Only the two listed device types get the second standard table and the four extended input
    ''' tables. All other types have all five disabled. Exceptions are ignored.
    ''' </summary>
    Private Sub DigitalInputsEnabledByDeviceType()
        Try
            If (DeviceType = CDeviceType.DEV_D700MK2LTCI_XXX) Or (DeviceType = CDeviceType.DEV_D700MK2GTCI_XXX) Then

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
        End Try
    End Sub

    ''' <summary>
    ''' Both listed device types enable the same three output tables, and every other type disables
    ''' them.
    ''' </summary>
    Private Sub DigitalOutputsEnabledByDeviceType()
        Try
            If (DeviceType = CDeviceType.DEV_D700MK2LTCI_XXX) Then

                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = True

            ElseIf (DeviceType = CDeviceType.DEV_D700MK2GTCI_XXX) Then

                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = True

            Else

                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = False
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = False
                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = False

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows all 44 input label triples (function, state, number) on the SCADA page. It then hides
    ''' trailing inputs whose configuration marks them with the value 99.
    ''' </summary>
    Private Sub LoadDigIn_SetLabelsVisible()

        Try
            ' The flag is set before the label scan, so it is already True even if the scan throws
            ' and the exception is swallowed.
            DigIN_ScadaData_LabelVisible_state = True
            For i As Integer = 1 To 44
                Dim DigINType As String = "Lbl_DigIN_Fnc_IN" + i.ToString
                Dim DigInSts As String = "Lbl_DigIN_Sts_IN" + i.ToString
                Dim DigINNumber As String = "Lbl_DigIn_No_IN" + i.ToString

                ' Searches only the first child container of the tab page. Labels placed anywhere
                ' else are not found.
                For Each ctrl As Control In TbPg_DigINScd.Controls.Item(0).Controls 'get data scada page
                    If TypeOf (ctrl) Is Label Then
                        Dim DigInLabels As Label
                        DigInLabels = DirectCast(ctrl, Label)

                        If (String.Compare(ctrl.Name, DigINType) = 0) Then
                            DigInLabels.Visible = True
                        ElseIf (String.Compare(ctrl.Name, DigInSts) = 0) Then
                            DigInLabels.Visible = True
                        ElseIf (String.Compare(ctrl.Name, DigINNumber) = 0) Then
                            DigInLabels.Visible = True
                        End If
                    End If
                Next

            Next
            Dim ValidDigVal As Boolean = False
            ' Walks from input 44 downward and stops at the first input whose value is not 99.
            ' Only a trailing run is hidden. Example: if inputs 43 and 44 are 99 and 42 is not, 43
            ' and 44 are hidden, and a 99 on input 10 stays visible.
            For iPin As Integer = 44 To 1 Step -1
                If ValidDigVal Then
                    Exit For
                End If
                ' Masks to the low 7 bits, so a parameter of 227 (128+99) also counts as 99.
                Dim TempPinVal As Integer = (InCnfgPar(iPin - 1) And 127)
                If (TempPinVal = 99) Then
                    Dim DigINType As String = "Lbl_DigIN_Fnc_IN" + iPin.ToString
                    Dim DigInSts As String = "Lbl_DigIN_Sts_IN" + iPin.ToString
                    Dim DigINNumber As String = "Lbl_DigIn_No_IN" + iPin.ToString
                    For Each ctrl As Control In TbPg_DigINScd.Controls.Item(0).Controls 'get data scada page
                        If TypeOf (ctrl) Is Label Then
                            Dim DigInLabels As Label
                            DigInLabels = DirectCast(ctrl, Label)

                            If (String.Compare(ctrl.Name, DigINType) = 0) Then
                                DigInLabels.Visible = False
                            ElseIf (String.Compare(ctrl.Name, DigInSts) = 0) Then
                                DigInLabels.Visible = False
                            ElseIf (String.Compare(ctrl.Name, DigINNumber) = 0) Then
                                DigInLabels.Visible = False
                            End If
                        End If
                    Next
                Else
                    ValidDigVal = True
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    Private Sub LoadDigOut_SetLabelsVisible()

    End Sub

    ''' <summary>
    ''' Always returns 1. It copies entry 11 of SRegParam into the SIM PIN masked text box as its
    ''' decimal text.
    ''' </summary>
    Function InitGSMPinNumber() As Byte
        InitGSMPinNumber = 1

        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString

    End Function

End Class
End Namespace
