' Partial form code for a device configuration tool that does three jobs: it writes counters to
' the device over Modbus, it builds the SCADA tab's digital input and output labels from device
' data, and it reads and writes the genset multi-load parameters. Every device transfer follows
' the same path: values go into MBWrRegBuf or MBRegisterDataVar, SetMBVars selects the target
' registers, and a Glb_Write or Glb_Read call runs the transfer and returns 1 on success. Counter
' writes first unlock with the configuration write password, stage the value at register 0xC00 and
' then write 0xAAAA to the target register. The SCADA init routines fill the ScadaOutput and
' ScadaInput control lists, which the update routine later indexes directly.
' GensetMultiLoadParameters is filled by the read method and partly written back by the write
' method, so the read should come first.
Imports System.Runtime.Versioning
Imports DK_MultiControls.LCDNumber
Imports DK_MultiControls.Meter
Imports DK_MultiControls.Gauge
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports ValvoVel_USB_Com_Vb_DLL_Ver_2._0_20131030a.LS_USBCOMAPI
Imports ValvoVel_USB_Com_Vb_DLL_Ver_2._0_20131030a.ValvoVel_Modbus_Prot
Imports ValvoVel_USB_Com_Vb_DLL_Ver_2._0_20131030a.LS_USBCOMAPI.ModbusRTUMaster
Imports DT_Logo.XtraPanel
Imports ZedGraph

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form

    ''' <summary>
    ''' Returns True only if three steps all return 1: the password unlock, the two-register write
    ''' of value to 0xC00, and the single write of 0xAAAA to Addr. There is no Try here, so any
    ''' exception propagates to the caller. For example, value = 70000 (0x00011170) gives
    ''' MBWrRegBuf(1) = 1 and MBWrRegBuf(0) = 0x1170 = 4464, because 1 × 65536 + 4464 = 70000.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UInt16, ByVal value As UInt32) As Boolean
        Dim rCode As Integer

        rCode = UnLockDevCnfgWrPassWord()
        If rCode = 1 Then
            ' The high word goes in slot 1 and the low word in slot 0, so the low word is sent to
            ' 0xC00 and the high word to 0xC01.
            MBWrRegBuf(1) = CUShort((value >> 16) And 65535)
            MBWrRegBuf(0) = CUShort(value And 65535)
            ' Selects a two-register write starting at 0xC00, which covers both halves of the
            ' 32-bit value.
            SetMBVars(&HC00, 2, 1)
            rCode = Glb_WriteMultiRegister()
            If rCode = 1 Then

                ' Do Write Reg=Address
                MBRegisterDataVar = &HAAAA
                ' The 0xAAAA word goes to the caller's register only after the 0xC00 write
                ' succeeded. If the order were reversed, the value read from 0xC00 would not yet
                ' be the new one.
                SetMBVars(Addr, 1, 1)

                If Glb_WriteSingleRegister() = 1 Then
                    WriteMainsCounters = True
                Else
                    WriteMainsCounters = False
                End If
            Else
                WriteMainsCounters = False
            End If
        Else
            WriteMainsCounters = False
        End If


    End Function

    ''' <summary>
    ''' Runs the same unlock, stage and trigger sequence as WriteMainsCounters, with the target
    ''' fixed at 0x2018. Any exception is caught and reported as False. For example, Hours = 100000
    ''' (0x000186A0) gives slot 1 = 1 and slot 0 = 0x86A0 = 34464.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        Dim rCode As Integer

        Try

            ' This is password write, maybe should write different
            rCode = UnLockDevCnfgWrPassWord()
            If rCode = 1 Then
                MBWrRegBuf(1) = CUShort((Hours >> 16) And 65535)
                MBWrRegBuf(0) = CUShort(Hours And 65535)
                SetMBVars(&HC00, 2, 1)
                rCode = Glb_WriteMultiRegister()
                If rCode = 1 Then
                    ' Do Write Reg=Address
                    MBRegisterDataVar = &HAAAA
                    SetMBVars(&H2018, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
                        WriteEngineRunHoursUint32 = True
                    Else
                        WriteEngineRunHoursUint32 = False
                    End If
                Else
                    WriteEngineRunHoursUint32 = False
                End If
            Else
                WriteEngineRunHoursUint32 = False
            End If
        Catch ex As Exception

            WriteEngineRunHoursUint32 = False

        End Try

    End Function
    ' Once you are adding the register data to the MBRegisterDataVar variable call the glb_writesinglereg() function in 455. Earlier I remember I had put the call in the MBSetVar() function to reduce the  code length so you dont have to make any changes in the driver code. This is that you are using the same code as in writecalender in my previous screens.  
    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean

        ' This 16-bit variant does no password unlock and no staging at 0xC00. It writes Hours
        ' straight into the single register 0x2005 and returns True only if that write returns 1.
        Try

            MBRegisterDataVar = Hours
            SetMBVars(&H2005, 1, 1)
            If Glb_WriteSingleRegister() = 1 Then
                WriteEngineRunHours = True
            Else
                WriteEngineRunHours = False
            End If

        Catch ex As Exception
            WriteEngineRunHours = False
        End Try

    End Function


#Region "  EXE 500 Scada Tab routines  "


    ''' <summary>
    ''' Recolours entries 1 to 40 of ScadaOutputControlArry from DigOUTSts(0) to DigOUTSts(39), so
    ''' entry k shows output k−1. InitDigitalOutputScadaNames must have run first; otherwise the
    ''' list may have fewer than 41 entries and indexing throws.
    ''' </summary>
    Private Sub UpdateDigitalOutputScadaState()
        Dim i As Integer

        For i = 0 To 39
            ScadaOutputControlArry(i + 1).BackColor = ModBusRam.ExtDigOut_State_Color(DigOUTSts(i))
        Next

    End Sub

    Private Sub InitDigitalOutputScadaNames()

        Dim i As Integer

        Dim Lbl_Po1_Fnc As Control
        Dim Lbl_Po1_Fnc_Ctr As String
        Dim Lbl_Po1_Sts As Control
        Dim Lbl_Po1_Sts_Ctr As String


        Dim Lbl_Po2_Fnc As Control
        Dim Lbl_Po2_Fnc_Ctr As String
        Dim Lbl_Po2_Sts As Control
        Dim Lbl_Po2_Sts_Ctr As String

        Dim Lbl_Po3_Fnc As Control
        Dim Lbl_Po3_Fnc_Ctr As String
        Dim Lbl_Po3_Sts As Control
        Dim Lbl_Po3_Sts_Ctr As String

        ' Adds 41 placeholders (slots 0 to 40) to each list, so every slot the loops below assign
        ' already exists. Slot 0 is never given a label, and a slot with no matching designer
        ' label keeps its unseen placeholder.
        If ScadaOutputControlArry.Count < 40 Then

            For i = 0 To 40
                Lbl_Po1_Fnc = New Control
                Lbl_Po1_Sts = New Control
                ScadaOutputControlArry.Add(Lbl_Po1_Fnc)
                ScadaOutputControlState.Add(Lbl_Po1_Sts)
            Next

        End If


        ' All three output panels are scanned the same way. Slots are chosen by the number in the
        ' control name, not by panel order, so a later label with the same suffix overwrites an
        ' earlier one. A control whose name contains neither prefix is skipped.
        For Each c As Control In Panel_Output_1.Controls
            If c.Name.Contains("Lbl_Output_fnc_") Then
                Lbl_Po1_Fnc = c
                ' Everything after the 15-character prefix "Lbl_Output_fnc_" becomes the slot
                ' index, so "Lbl_Output_fnc_12" fills slot 12. The match uses Contains, so the
                ' prefix is only found correctly when the name starts with it.
                Lbl_Po1_Fnc_Ctr = c.Name.Substring(15, c.Name.Length - 15)
                ScadaOutputControlArry(Lbl_Po1_Fnc_Ctr) = Lbl_Po1_Fnc
            Else
                If c.Name.Contains("Lbl_Output_stt_") Then
                    Lbl_Po1_Sts = c
                    Lbl_Po1_Sts_Ctr = c.Name.Substring(15, c.Name.Length - 15)
                    ScadaOutputControlState(Lbl_Po1_Sts_Ctr) = Lbl_Po1_Sts
                End If
            End If
        Next

        For Each c As Control In Panel_Output_2.Controls
            If c.Name.Contains("Lbl_Output_fnc_") Then
                Lbl_Po2_Fnc = c
                Lbl_Po2_Fnc_Ctr = c.Name.Substring(15, c.Name.Length - 15)
                ScadaOutputControlArry(Lbl_Po2_Fnc_Ctr) = Lbl_Po2_Fnc
            Else
                If c.Name.Contains("Lbl_Output_stt_") Then
                    Lbl_Po2_Sts = c
                    Lbl_Po2_Sts_Ctr = c.Name.Substring(15, c.Name.Length - 15)
                    ScadaOutputControlState(Lbl_Po2_Sts_Ctr) = Lbl_Po2_Sts
                End If
            End If
        Next


        For Each c As Control In Panel_Output_3.Controls
            If c.Name.Contains("Lbl_Output_fnc_") Then
                Lbl_Po3_Fnc = c
                Lbl_Po3_Fnc_Ctr = c.Name.Substring(15, c.Name.Length - 15)
                ScadaOutputControlArry(Lbl_Po3_Fnc_Ctr) = Lbl_Po3_Fnc
            Else
                If c.Name.Contains("Lbl_Output_stt_") Then
                    Lbl_Po3_Sts = c
                    Lbl_Po3_Sts_Ctr = c.Name.Substring(15, c.Name.Length - 15)
                    ScadaOutputControlState(Lbl_Po3_Sts_Ctr) = Lbl_Po3_Sts
                End If
            End If
        Next


        ' Slot i+1 receives output i's configured function name, taken from OutCnfgPar(i),
        ' together with its state text and colour. Here the colour is set on the state list, while
        ' UpdateDigitalOutputScadaState sets it on the function list.
        For i = 0 To 39
            ScadaOutputControlArry(i + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(i))
            ScadaOutputControlState(i + 1).Text = ModBusRam.ExtDigOut_State_String(DigOUTSts(i))
            ScadaOutputControlState(i + 1).BackColor = ModBusRam.ExtDigOut_State_Color(DigOUTSts(i))
        Next

    End Sub


    ''' <summary>
    ''' Works like InitDigitalOutputScadaNames, but uses the 14-character prefixes "Lbl_Input_fnc_"
    ''' and "Lbl_Input_stt_". It scans Panel_Input_1, 3, 4, 5 and 6 and creates placeholder slots 0
    ''' to 38, of which slots 1 to 38 are filled below.
    ''' </summary>
    Private Sub InitDigitalInputScadaNames()

        Dim i As Integer

        Dim Lbl_Pi1_Fnc As Control
        Dim Lbl_Pi1_Fnc_Ctr As String
        Dim Lbl_Pi1_Sts As Control
        Dim Lbl_Pi1_Sts_Ctr As String


        Dim Lbl_Pi2_Fnc As Control
        Dim Lbl_Pi2_Fnc_Ctr As String
        Dim Lbl_Pi2_Sts As Control
        Dim Lbl_Pi2_Sts_Ctr As String

        Dim Lbl_Pi3_Fnc As Control
        Dim Lbl_Pi3_Fnc_Ctr As String
        Dim Lbl_Pi3_Sts As Control
        Dim Lbl_Pi3_Sts_Ctr As String

        Dim Lbl_Pi4_Fnc As Control
        Dim Lbl_Pi4_Fnc_Ctr As String
        Dim Lbl_Pi4_Sts As Control
        Dim Lbl_Pi4_Sts_Ctr As String

        Dim Lbl_Pi5_Fnc As Control
        Dim Lbl_Pi5_Fnc_Ctr As String
        Dim Lbl_Pi5_Sts As Control
        Dim Lbl_Pi5_Sts_Ctr As String

        ' When fewer than 39 entries exist, 39 placeholders are added. Slots 1 to 38 then exist
        ' for the loop at the end of this method.
        If ScadaInputControlArry.Count < 39 Then

            For i = 0 To 38
                Lbl_Pi1_Fnc = New Control
                Lbl_Pi1_Sts = New Control
                ScadaInputControlArry.Add(Lbl_Pi1_Fnc)
                ScadaInputControlState.Add(Lbl_Pi1_Sts)
            Next

        End If


        For Each c As Control In Panel_Input_1.Controls
            If c.Name.Contains("Lbl_Input_fnc_") Then
                Lbl_Pi1_Fnc = c
                ' For example, "Lbl_Input_fnc_7" loses its 14-character prefix and lands in slot
                ' 7.
                Lbl_Pi1_Fnc_Ctr = c.Name.Substring(14, c.Name.Length - 14)
                ScadaInputControlArry(Lbl_Pi1_Fnc_Ctr) = Lbl_Pi1_Fnc
            Else
                If c.Name.Contains("Lbl_Input_stt_") Then
                    Lbl_Pi1_Sts = c
                    Lbl_Pi1_Sts_Ctr = c.Name.Substring(14, c.Name.Length - 14)
                    ScadaInputControlState(Lbl_Pi1_Sts_Ctr) = Lbl_Pi1_Sts
                End If
            End If
        Next

        For Each c As Control In Panel_Input_3.Controls

            If c.Name.Contains("Lbl_Input_fnc_") Then
                Lbl_Pi2_Fnc = c
                Lbl_Pi2_Fnc_Ctr = c.Name.Substring(14, c.Name.Length - 14)
                ScadaInputControlArry(Lbl_Pi2_Fnc_Ctr) = Lbl_Pi2_Fnc
            Else
                If c.Name.Contains("Lbl_Input_stt_") Then
                    Lbl_Pi2_Sts = c
                    Lbl_Pi2_Sts_Ctr = c.Name.Substring(14, c.Name.Length - 14)
                    ScadaInputControlState(Lbl_Pi2_Sts_Ctr) = Lbl_Pi2_Sts
                End If
            End If
        Next

        For Each c As Control In Panel_Input_4.Controls

            If c.Name.Contains("Lbl_Input_fnc_") Then
                Lbl_Pi3_Fnc = c
                Lbl_Pi3_Fnc_Ctr = c.Name.Substring(14, c.Name.Length - 14)
                ScadaInputControlArry(Lbl_Pi3_Fnc_Ctr) = Lbl_Pi3_Fnc
            Else
                If c.Name.Contains("Lbl_Input_stt_") Then
                    Lbl_Pi3_Sts = c
                    Lbl_Pi3_Sts_Ctr = c.Name.Substring(14, c.Name.Length - 14)
                    ScadaInputControlState(Lbl_Pi3_Sts_Ctr) = Lbl_Pi3_Sts
                End If
            End If
        Next

        For Each c As Control In Panel_Input_5.Controls

            If c.Name.Contains("Lbl_Input_fnc_") Then
                Lbl_Pi4_Fnc = c
                Lbl_Pi4_Fnc_Ctr = c.Name.Substring(14, c.Name.Length - 14)
                ScadaInputControlArry(Lbl_Pi4_Fnc_Ctr) = Lbl_Pi4_Fnc
            Else
                If c.Name.Contains("Lbl_Input_stt_") Then
                    Lbl_Pi4_Sts = c
                    Lbl_Pi4_Sts_Ctr = c.Name.Substring(14, c.Name.Length - 14)
                    ScadaInputControlState(Lbl_Pi4_Sts_Ctr) = Lbl_Pi4_Sts
                End If
            End If
        Next

        For Each c As Control In Panel_Input_6.Controls

            If c.Name.Contains("Lbl_Input_fnc_") Then
                Lbl_Pi5_Fnc = c
                Lbl_Pi5_Fnc_Ctr = c.Name.Substring(14, c.Name.Length - 14)
                ScadaInputControlArry(Lbl_Pi5_Fnc_Ctr) = Lbl_Pi5_Fnc
            Else
                If c.Name.Contains("Lbl_Input_stt_") Then
                    Lbl_Pi5_Sts = c
                    Lbl_Pi5_Sts_Ctr = c.Name.Substring(14, c.Name.Length - 14)
                    ScadaInputControlState(Lbl_Pi5_Sts_Ctr) = Lbl_Pi5_Sts
                End If
            End If
        Next
        ' The built-in inputs use the base state tables, and the rest use the extension tables.
        ' Name lookups for the rest are shifted so the first extension row always maps to
        ' configuration index 12. For DeviceType 1 the built-in inputs are i < 6, and i = 6 reads
        ' name index 12. For other types they are i < 8, and i = 8 reads name index 12. The state
        ' still comes from DigINSts(i), without a shift.
        For i = 0 To 37

            If DeviceType = 1 Then
                If i < 6 Then
                    ScadaInputControlArry(i + 1).Text = CheckDigitalInputScadaName(i)
                    ScadaInputControlState(i + 1).Text = ModBusRam.DigINStsStr(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = ModBusRam.DigINStsColor(DigINSts(i))
                Else
                    ScadaInputControlArry(i + 1).Text = CheckDigitalInputScadaName(i + 6)
                    ScadaInputControlState(i + 1).Text = ModBusRam.ExtDigIn_State_String(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = ModBusRam.ExtDigIn_State_Color(DigINSts(i))
                End If
            Else
                If i < 8 Then
                    ScadaInputControlArry(i + 1).Text = CheckDigitalInputScadaName(i)
                    ScadaInputControlState(i + 1).Text = ModBusRam.DigINStsStr(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = ModBusRam.DigINStsColor(DigINSts(i))
                Else
                    If i < 40 Then
                        ScadaInputControlArry(i + 1).Text = CheckDigitalInputScadaName(i + 4)
                        ScadaInputControlState(i + 1).Text = ModBusRam.ExtDigIn_State_String(DigINSts(i))
                        ScadaInputControlState(i + 1).BackColor = ModBusRam.ExtDigIn_State_Color(DigINSts(i))
                    End If

                End If
            End If


        Next i

    End Sub

    ''' <summary>
    ''' Parses the input's parameter word. A function code of 0 means the user-named string is
    ''' returned from the configuration blocks: 12 inputs per block for indexes 0–11, 12–23 and
    ''' 24–35, then indexes 36–43 in the fourth block. Any other code returns the trimmed predefined
    ''' name DigINDefStr(code). A code of 0 with an index outside 0–43 returns the empty string.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        Dim Prmtr As UInt16
        Dim DigINprop As INDataPars
        Dim DigINFuncStr As String = ""
        Dim inpfunc As Integer = 0
        Prmtr = CnfgIOPrm.DigINParam(InputNumber)
        DigINprop = ParseInputData(Prmtr)


        inpfunc = DigINprop.InpFunc


        If inpfunc = 0 Then
            Select Case InputNumber
                Case 0
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    DigINFuncStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
        Else
            ' DigINFuncStr starts empty, so += here simply assigns the predefined name.
            DigINFuncStr += ModBusRam.DigINDefStr(inpfunc).ToString.Trim
        End If

        Return DigINFuncStr

    End Function


    Private Sub LoadDigIn_Labels()


    End Sub
    Private Sub LoadDigOut_Labels()


    End Sub

    ''' <summary>
    ''' Input extension tables 1 to 4 are enabled for DeviceType 1 or 2 and disabled for every other
    ''' value. Exceptions are swallowed. The local DebugBreak is False, so the message box only
    ''' appears if it is changed to True.
    ''' </summary>
    Private Sub DigitalInputsEnabledByDeviceType()
        Try
            If DeviceType = 1 Or DeviceType = 2 Then
                TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = True
                TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = True
                TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = True
                TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = True
            Else
                TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = False
                TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = False
                TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = False
                TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = False
            End If
        Catch ex As Exception
            Dim DebugBreak As Boolean = False
            If DebugBreak Then
                MsgBox(" DigitalInputsEnabledByDeviceType()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' DeviceType 1 and 2 take the same branch and enable all three output tables. Every other
    ''' device type disables them. As in the input routine, errors are hidden unless the local
    ''' DebugBreak is set to True.
    ''' </summary>
    Private Sub DigitalOutputsEnabledByDeviceType()

        Try
            If DeviceType = 1 Then
                TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = True
                TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = True
            Else
                If DeviceType = 2 Then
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
            Dim DebugBreak As Boolean = False
            If DebugBreak Then
                MsgBox(" DigitalOutputsEnabledByDeviceType()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Works in two passes over the first child container of TbPg_DigINScd. The first pass shows
    ''' the function, state and number labels for all 44 rows. The second pass walks down from row
    ''' 44 and hides each row whose configuration is 99, stopping at the first configured row. For
    ''' example, if inputs 44 to 40 are 99 and 39 is not, rows 40 to 44 are hidden and every row
    ''' from 39 down stays visible, even one set to 99.
    ''' </summary>
    Private Sub LoadDigIn_SetLabelsVisible()
        Dim ctrl As Control
        Dim lbl As Label
        Dim exitloop As Boolean
        Dim i As Integer
        Dim fnc As String
        Dim Sts As String
        Dim No As String
        Dim Num As Integer
        Dim fncStr As String
        Dim stsStr As String
        Dim NoStr As String

        Try

            ' The flag is set before the label work, so it stays True even if an exception ends
            ' the method early.
            DigIN_ScadaData_LabelVisible_state = True

            'If External module is installed then we may have more inputs, if not installed then no more inputs
            For i = 1 To 44

                fnc = "Lbl_DigIN_Fnc_IN" & i.ToString
                Sts = "Lbl_DigIN_Sts_IN" & i.ToString
                ' The number label is spelled "Lbl_DigIn_No_IN", with a lowercase "n".
                ' String.Compare in this form is case-sensitive, so designer names must match
                ' these spellings exactly.
                No = "Lbl_DigIn_No_IN" & i.ToString

                ' Only Controls(0) of the tab page is searched, so labels placed in any other
                ' container are never shown or hidden. Each row rescans the whole container.
                For Each ctrl In Me.TbPg_DigINScd.Controls(0).Controls
                    If TypeOf ctrl Is Label Then

                        lbl = ctrl
                        If String.Compare(ctrl.Name, fnc) = 0 Then
                            lbl.Visible = True
                        ElseIf String.Compare(ctrl.Name, Sts) = 0 Then
                            lbl.Visible = True
                        ElseIf String.Compare(ctrl.Name, No) = 0 Then
                            lbl.Visible = True
                        End If

                    End If
                Next

            Next

            exitloop = False
            'From top(44) to bottom(1) hide the unconfig inputs
            For i = 44 To 1 Step -1

                If exitloop = True Then
                    Exit For
                End If

                ' The mask keeps the low 7 bits, so a raw value of 99 or 227 (99 + 128) both count
                ' as unconfigured.
                Num = InCnfgPar(i - 1) And &H7F

                If Num = 99 Then

                    fncStr = "Lbl_DigIN_Fnc_IN" & i.ToString
                    stsStr = "Lbl_DigIN_Sts_IN" & i.ToString
                    NoStr = "Lbl_DigIn_No_IN" & i.ToString
                    'D500 Always has 12 inputs, 4 label inputs will not need removing
                    'Apart from  the D500 input setup page could only go down to 12 ,
                    'for the other devices the first function type under positional configuration

                    For Each ctrl In Me.TbPg_DigINScd.Controls(0).Controls
                        If TypeOf ctrl Is Label Then

                            lbl = ctrl
                            If String.Compare(ctrl.Name, fncStr) = 0 Then
                                lbl.Visible = False
                            ElseIf String.Compare(ctrl.Name, stsStr) = 0 Then
                                lbl.Visible = False
                            ElseIf String.Compare(ctrl.Name, NoStr) = 0 Then
                                lbl.Visible = False
                            End If

                        End If
                    Next

                Else
                    ' Reaching a configured input stops the downward walk, so only a trailing run
                    ' of unconfigured inputs is hidden.
                    exitloop = True

                End If

            Next

        Catch ex As Exception
            Dim DebugBreak As Boolean = False
            If DebugBreak Then
                MsgBox("LoadDigIn_SetLabelsVisible() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub


    Private Sub LoadDigOut_SetLabelsVisible()

    End Sub

    ''' <summary>
    ''' Copies SRegParam(11) into the SIM PIN box as text and always returns 1. No device transfer
    ''' happens here.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte
        Dim result As Byte = 1
        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString

        Return result
    End Function
#End Region

    ''' <summary>
    ''' Builds an 11-word buffer and writes it in one multi-register transfer. It returns 1 on
    ''' success and 255 on a failed write or any exception. Unlike the read, no password unlock is
    ''' done here. CUShort on a NumericUpDown value outside 0 to 65535 throws OverflowException,
    ''' which the Catch turns into 255.
    ''' </summary>
    Private Function SetDeviceMultiLoadValuesToDevice() As Byte
        Dim rdcode As Int16

        Try


            MBWrRegBuf(0) = CUShort(NumUpDwn_MultiLoadSubstract.Value)
            MBWrRegBuf(1) = CUShort(NumUpDwn_MultiLoadAdd.Value)
            ' Slots 2 to 6 come from the cache rather than from the GUI.
            ' GetDeviceMultiLoadValuesFromDevice should run first, or whatever the array held
            ' before is written back.
            MBWrRegBuf(2) = CUShort(GensetMultiLoadParameters(2))
            MBWrRegBuf(3) = CUShort(GensetMultiLoadParameters(3))
            MBWrRegBuf(4) = CUShort(GensetMultiLoadParameters(4))
            MBWrRegBuf(5) = CUShort(GensetMultiLoadParameters(5))
            MBWrRegBuf(6) = CUShort(GensetMultiLoadParameters(6))
            MBWrRegBuf(7) = CUShort(NumUpDwn_MultiLoadSubstractionStart.Value)
            MBWrRegBuf(8) = CUShort(NumUpDwn_MultiLoadSubstractionWait.Value)
            MBWrRegBuf(9) = CUShort(NumUpDwn_MultiLoadAddStart.Value)
            MBWrRegBuf(10) = CUShort(NumUpDwn_MultiLoadAddWait.Value)

            ' Eleven registers are written, from 0x1DB (475) through 0x1E5 (485). Slots 2 to 6 are
            ' taken from the values last read into GensetMultiLoadParameters.
            SetMBVars(&H1DB, 11, 1)
            ' The message box in the Catch appears only when DebugBreak is True. Either way, the
            ' caller sees 255.
            rdcode = Glb_WriteMultiRegister()
            If rdcode = 1 Then
                SetDeviceMultiLoadValuesToDevice = 1
            Else
                SetDeviceMultiLoadValuesToDevice = 255
            End If

        Catch ex As Exception
            If DebugBreak = True Then
                MsgBox("SetDeviceMultiLoadValuesToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            SetDeviceMultiLoadValuesToDevice = 255
        End Try
    End Function


    ''' <summary>
    ''' Unlocks with the read password, then reads the registers described by the
    ''' ModBusRam.RDGensetMultiLoad table into MBRdRegBuf. It copies words 0 to 10 into
    ''' GensetMultiLoadParameters and pushes them to the GUI. It returns 1 on success, and 255 if
    ''' the unlock, the read or anything else fails.
    ''' </summary>
    Private Function GetDeviceMultiLoadValuesFromDevice() As Byte

        Dim RegFuncCodes(,) As Integer
        Dim FncErrCode As Byte

        Try
            FncErrCode = 0
            RegFuncCodes = ModBusRam.RDGensetMultiLoad

            FncErrCode = UnLockDevCnfgRdPassWord()
            If FncErrCode = 1 Then

                SetMBVars(RegFuncCodes, 0)
                FncErrCode = Glb_ReadHoldingRegister()

                'FncErrCode Will be one OK or 255 Error 
                If FncErrCode = 1 Then
                    ' The cache is filled before the GUI load below, so the controls show device
                    ' values. Later writes also reuse slots 2 to 6 from here.
                    GensetMultiLoadParameters(0) = MBRdRegBuf(0)
                    GensetMultiLoadParameters(1) = MBRdRegBuf(1)
                    GensetMultiLoadParameters(2) = MBRdRegBuf(2)
                    GensetMultiLoadParameters(3) = MBRdRegBuf(3)
                    GensetMultiLoadParameters(4) = MBRdRegBuf(4)
                    GensetMultiLoadParameters(5) = MBRdRegBuf(5)
                    GensetMultiLoadParameters(6) = MBRdRegBuf(6)
                    GensetMultiLoadParameters(7) = MBRdRegBuf(7)
                    GensetMultiLoadParameters(8) = MBRdRegBuf(8)
                    GensetMultiLoadParameters(9) = MBRdRegBuf(9)
                    GensetMultiLoadParameters(10) = MBRdRegBuf(10)
                    ' Runs only after a successful read, so a failed read leaves the on-screen
                    ' values unchanged.
                    LoadValuesToGUI_GensetMultiLoadParameters()
                    GetDeviceMultiLoadValuesFromDevice = 1
                Else
                    GetDeviceMultiLoadValuesFromDevice = 255
                End If
            Else
                GetDeviceMultiLoadValuesFromDevice = 255
            End If


        Catch ex As Exception
            If DebugBreak = True Then
                MsgBox("GetDeviceMultiLoadValuesFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            GetDeviceMultiLoadValuesFromDevice = 255
        End Try
    End Function

End Class
End Namespace
