' Moves configuration data between the device and the form's parameter controls. WriteRTCtoDevice
' and ReadUniqIDFromDevice each lock the left tab and the read/write buttons, unlock the device
' with the password and run a single register transfer. The UI is re-enabled afterwards whatever
' the outcome. Each LoadParameterFromBuffer_* routine finds the DT_ParameterControls row whose
' column 7 equals the control's name and uses column 1 as a byte offset into DK411_ConfigBuffer.
' It decodes the bytes there, mostly as 16-bit pairs with the low byte first, and writes the
' result into the control. FixInconsistentCC3Params converts the current transformer ratio between
' its device and display forms, and relies on CurrentTrfRatioMul being set by the Ratio_Mul
' control before the Ratio control is handled.
Imports D9001D.MBVariable
Imports DK_MultiControls
Imports DK_MultiControls.DK_ScreenSelection
Imports DK_MultiControls.DK_ComboControl3
Imports DK_MultiControls.DK_SchedulerDK45MKII
Imports DK_MultiControls.GlobalMultiControlsEnums
Imports DK_MultiControls.Base_MultiControls
Imports DK_MultiControls.DK_ComboBox
Imports D9001D.Module_DKM_411
Imports D9001D.D650_UserSelect

Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sends the clock value to the device as a multi-register write, reporting start, success or
    ''' failure in the status strip.
    ''' </summary>
    Private Sub WriteRTCtoDevice()
        Try

            Dim resp As Int32

            ' Locking the tab and buttons first stops the user from starting another transfer
            ' while this one blocks.
            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

            ' Only a return of 1 counts as unlocked; any other value skips the write, but the UI
            ' is still restored below.
            resp = UnLockDevCnfgRdPassWord()

            ' Runs before resp is tested, so the clock conversion happens even when the unlock
            ' fails.
            ConvBytesToInt(SetRTCtoDevice())

            If resp = 1 Then
                ' Sets up the transfer that Glb_WriteMultiRegister performs; the progress bar is
                ' started with the same &H7 count.
                SetMBVars(&H2000, &H7, 1)
                SetPrgrssBrVal(True, &H7, 1, 1, 0)
                TlStrp_ReadState.Text = "RTC Write Started"

                ' Cleared before the transfer so a success flag from an earlier sequence cannot be
                ' mistaken for this one.
                ReadSequenceSuccesfullyDone = False
                resp = Glb_WriteMultiRegister()

                If resp = 1 Then '-- Writing Successfull

                    TlStrp_ReadState.Text = "RTC Write Successfull"

                    ' The form may have been closed during the blocking write, so the progress bar
                    ' is only touched while the form still exists.
                    If Not IsDisposed Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If

                Else
                    TlStrp_ReadState.Text = "RTC Write Fail"

                    If Not IsDisposed Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If

                End If

            End If
        Catch ex As Exception
            Dim dK450 As Boolean = False

            If (dK450) Then

                MessageBox.Show("frmGlobalMain_411/WriteRTCtoDevice() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        ' Sits after the Try block, so it runs both on normal completion and after a caught
        ' exception, and the UI never stays locked.
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

    End Sub

    ''' <summary>
    ''' Reads the &amp;H1E registers starting at &amp;H5BB3 and, on success, decodes them and
    ''' refreshes the GUI. It uses the same lock, unlock and restore pattern as WriteRTCtoDevice.
    ''' </summary>
    Private Sub ReadUniqIDFromDevice()
        Try
            Dim resp As Int32

            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
            resp = UnLockDevCnfgRdPassWord()

            If resp = 1 Then '-- Password OK

                ' Zeroes the whole read buffer before the read starts.
                Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

                SetMBVars(&H5BB3, &H1E, 1)
                SetPrgrssBrVal(True, 30, 1, 1, 0)
                TlStrp_ReadState.Text = "Reading Unique ID"
                ReadSequenceSuccesfullyDone = False
                resp = Glb_ReadHoldingRegister()
                If resp = 1 Then '-- Reading Successfull

                    TlStrp_ReadState.Text = "Read Successfull"
                    SetPrgrssBrVal(False, 64, 32, 1, 0)

                    ' Conversion must come before the GUI update, because the update reads from
                    ' the converted data.
                    ConvertParametersToByte_2()
                    UpdateParametersGUIObjects_2(ParameterReadWriteOperation.Read)


                Else
                    TlStrp_ReadState.Text = "Read Fail"

                    SetPrgrssBrVal(False, 64, 32, 1, 0)


                End If
            End If

        Catch ex As Exception
            Dim dK450 As Boolean = False

            If (dK450) Then

                MessageBox.Show("frmGlobalMain_411/ReadUniqIDFromDevice() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub


    ''' <summary>
    ''' Translates the current transformer ratio between device and display units. On Read, a
    ''' multiplier of 0 becomes 5 and 1 stays 1. The ratio is scaled by 5 when the multiplier is 0
    ''' or 5, so device 20 displays as 100. Write reverses this, so 100 is sent as 20. Any other
    ''' control or value is returned unchanged.
    ''' </summary>
    Private Function FixInconsistentCC3Params(ByVal ctrl As Control, ByVal val As Int32, ByVal op As ParameterReadWriteOperation) As Int32

        Dim cntrlCC3 As DK_ComboControl3
        Dim tmpCC3 As DK_ComboControl3
        Dim tmpRead As Int32
        Dim tmpReadCC3 As Int32
        Dim retVal As Int32 = val

        Select Case op
            Case ParameterReadWriteOperation.Read
                If (TypeOf (ctrl) Is DK_ComboControl3) Then

                    ' The multiplier must be handled before the ratio within the same pass,
                    ' because the ratio branch reads the CurrentTrfRatioMul stored here.
                    If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then

                        cntrlCC3 = CType(ctrl, DK_ComboControl3)
                        If val = 0 Then
                            retVal = 5
                        End If

                        If val = 1 Then
                            retVal = 1
                        End If

                        ' Stores the raw device value (0 or 1), not the mapped one, which is why
                        ' later tests accept both 0 and 5.
                        CurrentTrfRatioMul = val
                        CurrenTrfRaioMulLast = retVal

                    ElseIf ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then

                        tmpCC3 = CType(ctrl, DK_ComboControl3)


                        If CurrentTrfRatioMul = 0 Or CurrentTrfRatioMul = 5 Then

                            ' ReadValue is saved before the step is set to 5 and written back
                            ' after UpdateAll, so the control keeps the value it held before the
                            ' change.
                            tmpRead = tmpCC3.ReadValue
                            tmpCC3.IncrementValue = 5
                            tmpCC3.TrcBarTick = 5
                            tmpCC3.UpdateAll()
                            tmpCC3.ReadValue = tmpRead
                            retVal = val * 5

                        ElseIf CurrentTrfRatioMul = 1 Then

                            ' Same save and restore as above, with a step of 1 for the unscaled
                            ' multiplier.
                            tmpReadCC3 = tmpCC3.ReadValue
                            tmpCC3.IncrementValue = 1
                            tmpCC3.TrcBarTick = 1
                            tmpCC3.UpdateAll()
                            tmpCC3.ReadValue = tmpReadCC3

                        End If
                    End If
                End If
            ' The Write branch tests only the control name, not its type.
            Case ParameterReadWriteOperation.Write

                If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then

                    If val = 5 Or val = 0 Then
                        retVal = 0
                    End If

                    If val = 1 Then
                        retVal = 1
                    End If

                ElseIf ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then

                    If CurrentTrfRatioMul = 0 Or CurrentTrfRatioMul = 5 Then
                        ' val / 5 is a floating division, rounded when it is assigned to Int32, so
                        ' 102 gives 20 and 103 (20.6) gives 21.
                        retVal = val / 5
                    End If

                    If CurrentTrfRatioMul = 1 Then
                        retVal = val
                    End If
                End If

        End Select

        Return retVal

    End Function

    '--------------------------------------------------------------------------

    Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)

        ' Loads a D650 input controller. A 16-bit config word comes from the row's byte offset,
        ' and a 21-character name string comes from the address of the parameter named in the
        ' second comma-separated field of column 0.
        Dim readControl As DK_InputControllerD650
        Dim rowDatabase As DataRow
        Dim snderNumber As Int32

        Dim result() As String
        Dim paramAddress As Int32
        Dim LSB_Val As UInt16
        Dim MSB_Val As UInt16
        Dim Param_Val As UInt16

        Dim SenderFullDescription() As Char
        Dim I As Int32


        readControl = CType(control, DK_InputControllerD650)
        For Each rowDatabase In DT_ParameterControls.Rows
            If rowDatabase.Item(7) = control.Name Then

                result = rowDatabase.Item(0).ToString.Split(New Char() {","c})

                '-- Get Byte Offset For Sender Number
                snderNumber = CType(rowDatabase.Item(1), Int32)

                paramAddress = GetParameterAddress(result(1))

                ' Low byte at the offset and high byte at offset+1, so bytes &H34, &H12 give
                ' &H1234.
                LSB_Val = Convert.ToUInt16(DK411_ConfigBuffer(snderNumber))
                MSB_Val = CType(Convert.ToUInt16(DK411_ConfigBuffer(snderNumber + 1)) << 8, UInt16)
                Param_Val = CType(LSB_Val Or MSB_Val, UInt16)

                readControl.ReadParamterConfigValue = Param_Val

                ' SetInputNo is 1-based; 0 becomes -1 here, and then no text is loaded and nothing
                ' is added to the function list.
                snderNumber = CType(readControl.SetInputNo, Int32) - 1

                If snderNumber > -1 Then

                    ' New Char(20) has 21 elements, matching the 21 bytes read below; each byte
                    ' becomes one character.
                    SenderFullDescription = New Char(20) {}
                    ' Only function 0 takes its text from the buffer; every other function uses
                    ' the control's built-in function text.
                    If readControl.getInputFunction = 0 Then
                        For I = 0 To 21 - 1

                            SenderFullDescription(I) = ChrW(DK411_ConfigBuffer(paramAddress + I))
                        Next
                        readControl.GetUserString = SenderFullDescription
                    Else
                        readControl.GetUserString = readControl.getInputFunctionText
                    End If
                    GetInputTextFromControl(readControl)
                    ' The list is not cleared here, so every call for a selected input appends one
                    ' more entry.
                    listOfDigitalInputFunctions.Add(readControl.getSelectedInputFunctionText)
                End If
            End If
        Next

    End Sub

    '--------------------------------------------------------------------------

    Private Sub LoadParameterFromBuffer_ICDK45MKII(ByVal control As Control)

        ' Loads a DK45MKII input controller: the same 16-bit config word as the D650 version, plus
        ' a 22-character string chosen by the control's selected string index.
        Dim readControl As DK_InputControllerDK45MKII
        Dim rowDatabase As DataRow
        Dim snderNumber As Int32

        Dim result() As String


        Dim LSB_Val As UInt16
        Dim MSB_Val As UInt16
        Dim Param_Val As UInt16

        Dim SenderFullDescription() As Char
        Dim I As Int32
        Dim paramAddress As Int32


        readControl = CType(control, DK_InputControllerDK45MKII)
        For Each rowDatabase In DT_ParameterControls.Rows
            If rowDatabase.Item(7) = control.Name Then

                result = rowDatabase.Item(0).ToString.Split(New Char() {","c})

                '-- Get Byte Offset For Sender Number
                snderNumber = CType(rowDatabase.Item(1), Int32)

                paramAddress = GetParameterAddress(result(1))

                LSB_Val = Convert.ToUInt16(DK411_ConfigBuffer(snderNumber))
                MSB_Val = CType(Convert.ToUInt16(DK411_ConfigBuffer(snderNumber + 1)) << 8, UInt16)
                Param_Val = CType(LSB_Val Or MSB_Val, UInt16)

                readControl.ReadParamterConfigValue = Param_Val


                ' Reuses snderNumber as the selected string index; -1 means no string is selected
                ' and none is read.
                snderNumber = readControl.IsInputStringSelected

                If snderNumber > -1 Then

                    ' The strings are stored back to back, 22 bytes each, so index 2 starts 44
                    ' bytes past the parameter address.
                    paramAddress = paramAddress + (snderNumber * 22)

                    SenderFullDescription = New Char(21) {}
                    For I = 0 To 22 - 1
                        SenderFullDescription(I) = ChrW(DK411_ConfigBuffer(paramAddress + I))
                    Next
                    readControl.GetUserString = SenderFullDescription

                End If

            End If
        Next

    End Sub

    '--------------------------------------------------------------------------

    Private Sub LoadParameterFromBuffer_SenderD650(ByVal control As Control)
        ' Hands each sender control's byte offset to its matching init routine and then configures
        ' its page. A control name that matches no case does nothing.
        Dim readControl As DK_SenderD650
        Dim rowDatabase As DataRow
        Dim bytesOfffset As Int32

        readControl = CType(control, DK_SenderD650)
        For Each rowDatabase In DT_ParameterControls.Rows
            If rowDatabase.Item(7) = control.Name Then

                '-- Get Byte Offset For Sender Number
                bytesOfffset = CType(rowDatabase.Item(1), Int32)

                Select Case control.Name

                    ' Sender01 pairs with the Snd0 init routine and the Snd1 page; each later case
                    ' is shifted the same way.
                    Case "BS_Cntrl_Sender01"
                        InitSetCnfgSnd0Prm(bytesOfffset)

                        SetPageSnd1Config(CType(control, DK_SenderD650))

                    Case "BS_Cntrl_Sender02"
                        InitSetCnfgSnd1Prm(bytesOfffset)

                        SetPageSnd2Config(CType(control, DK_SenderD650))

                    Case "BS_Cntrl_Sender03"
                        InitSetCnfgSnd2Prm(bytesOfffset)

                        SetPageSnd3Config(CType(control, DK_SenderD650))

                    Case "BS_Cntrl_Sender04"
                        InitSetCnfgSnd3Prm(bytesOfffset)

                        SetPageSnd4Config(CType(control, DK_SenderD650))

                    Case "BS_Cntrl_Sender05"
                        InitSetCnfgSnd4Prm(bytesOfffset)

                        SetPageSnd5Config(CType(control, DK_SenderD650))

                    Case "BS_Cntrl_Sender06"
                        InitSetCnfgSnd5Prm(bytesOfffset)

                        SetPageSnd6Config(CType(control, DK_SenderD650))

                    Case "BS_Cntrl_Sender07"
                        InitSetCnfgSnd6Prm(bytesOfffset)

                        SetPageSnd7Config(CType(control, DK_SenderD650))

                    Case "BS_Cntrl_Sender08"
                        InitSetCnfgSnd7Prm(bytesOfffset)

                        SetPageSnd8Config(CType(control, DK_SenderD650))

                End Select


            End If
        Next

    End Sub

    '--------------------------------------------------------------------------

    Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)

        ' Loads the user screen selection as 48 single-byte values rather than 16-bit pairs.
        Dim readControl As DK_ScreenSelection
        Dim rowDatabase As DataRow
        Dim result() As String
        Dim paramAddress As Int32
        Dim paramValue() As Int32
        Dim I As Int32


        readControl = CType(control, DK_ScreenSelection)
        For Each rowDatabase In DT_ParameterControls.Rows
            If rowDatabase.Item(7) = control.Name Then


                paramAddress = CType(rowDatabase.Item(1), Int32)   ' Starting Address for the 48 user screens

                '-- User Screen List Has 1 + 47 = 48 Parameters
                ReDim paramValue(47)
                I = 0
                ' Starts one byte past the table offset, so an offset of 100 reads bytes 101 to
                ' 148.
                For Ad As Int32 = paramAddress + 1 To paramAddress + 1 + (48 - 1)

                    paramValue(I) = DK411_ConfigBuffer(Ad)
                    I += 1
                Next

                readControl.ReadParameterValue2 = paramValue


            End If

        Next

    End Sub

    '--------------------------------------------------------------------------

    Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)

        ' Loads an IP address control with four consecutive bytes, in buffer order.
        Dim readControl As DK_IPSelectControl
        Dim rowDatabase As DataRow
        Dim paramAddress As Int32
        Dim paramValue() As Byte

        readControl = CType(control, DK_IPSelectControl)
        For Each rowDatabase In DT_ParameterControls.Rows
            If rowDatabase.Item(7) = control.Name Then

                ' The read-only network IP ignores its table offset and always takes bytes 54 to
                ' 57 of the buffer.
                If rowDatabase.Item(7) <> "IPS_Cntrl_NetworkIP1_RO" Then

                    paramAddress = CType(rowDatabase.Item(1), Int32)
                    ReDim paramValue(3)

                    paramValue(0) = DK411_ConfigBuffer(paramAddress)
                    paramValue(1) = DK411_ConfigBuffer(paramAddress + 1)
                    paramValue(2) = DK411_ConfigBuffer(paramAddress + 2)
                    paramValue(3) = DK411_ConfigBuffer(paramAddress + 3)

                    readControl.ByteValue = paramValue

                Else
                    ReDim paramValue(3)


                    paramValue(0) = DK411_ConfigBuffer(54)
                    paramValue(1) = DK411_ConfigBuffer(55)
                    paramValue(2) = DK411_ConfigBuffer(56)
                    paramValue(3) = DK411_ConfigBuffer(57)

                    readControl.ByteValue = paramValue

                End If

            End If

        Next

    End Sub

    '--------------------------------------------------------------------------

    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)
        ' Loads a combo control with an unsigned 16-bit value. Unlike the CC3 version, it has no
        ' sign handling and no exception handling.
        Dim readControl As DK_ComboControl3
        Dim rowDatabase As DataRow
        Dim paramAddress As Int32
        Dim paramValue As Int32

        readControl = CType(control, DK_ComboControl3)
        For Each rowDatabase In DT_ParameterControls.Rows
            If rowDatabase.Item(7) = readControl.Name Then
                paramAddress = CType(rowDatabase.Item(1), Int32)

                paramValue = bytesToInt(DK411_ConfigBuffer(paramAddress), DK411_ConfigBuffer(paramAddress + 1))
                readControl.ReadValue = paramValue
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads a combo control with a 16-bit value, applying a sign conversion or a time scaling that
    ''' depends on the row's columns 3, 11 and 0.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC3(ByVal control As Control)
        Dim readControl As DK_ComboControl3
        Dim rowDatabase As DataRow

        Dim paramAddress As Int32
        Dim paramValue As Int32

        Try
            readControl = CType(control, DK_ComboControl3)
            For Each rowDatabase In DT_ParameterControls.Rows

                If rowDatabase.Item(7) = readControl.Name Then
                    paramAddress = CType(rowDatabase.Item(1), Int32)

                    paramValue = bytesToInt(DK411_ConfigBuffer(paramAddress), DK411_ConfigBuffer(paramAddress + 1))
                    '-- Fix for Signed Values
                    If rowDatabase.Item(3) = "SIGNED" Then

                        'Special Fix Frm Delta Temperature Is Signed
                        '--> From -50 to zero !!!!
                        If rowDatabase.Item(11) = "50" Or rowDatabase.Item(11) = "500" Then
                            ' Two's-complement conversion: 65526 becomes 65526 - 65536 = -10,
                            ' while values up to 32767 stay positive.
                            If (paramValue > 32767) Then
                                readControl.ReadValue = paramValue - 65536
                            Else
                                readControl.ReadValue = paramValue
                            End If
                        End If

                    Else

                        '-- Fix For Time
                        '1 min Represent 10 Sec on Display
                        If rowDatabase.Item(0) = "aMAXPWRCFGrct" Then
                            ' Scales the stored value by RqstEvntScd before it is displayed.
                            readControl.ReadValue = paramValue * RqstEvntScd
                        Else
                            readControl.ReadValue = paramValue
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
        End Try

    End Sub

    '--------------------------------------------------------------------------

    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)

        ' Loads a numeric up-down control with an unsigned 16-bit value from the row's offset.
        Dim readControl As DK_NumericUpDown

        Dim rowDatabase As DataRow
        Dim paramAddress As Int32
        Dim paramValue As Int32

        readControl = CType(control, DK_NumericUpDown)
        For Each rowDatabase In DT_ParameterControls.Rows
            If rowDatabase.Item(7) = readControl.Name Then
                paramAddress = CType(rowDatabase.Item(1), Int32)

                '-- TRFR Value Read from Device
                paramValue = bytesToInt(DK411_ConfigBuffer(paramAddress), DK411_ConfigBuffer(paramAddress + 1))

                readControl.ReadValue = paramValue

            End If
        Next

    End Sub

    '--------------------------------------------------------------------------

    Private Sub LoadParameterFromBuffer_PS(ByVal control As Control)

        ' Builds 16 scheduler entries from 12-byte records (192 bytes in all). Each record holds
        ' 16-bit fields for start pressure, day, hour, minute and duration, followed by the second
        ' pressure value. A new list is created for each matching row and then assigned to the
        ' control.
        Dim readControl As DK_SchedulerDK45MKII
        Dim rowDatabase As DataRow
        Dim paramAddress As Int32

        Dim parameterList As List(Of StructScheduler)

        Dim dayIndex As Int32
        Dim paramValue As Int32
        Dim paramValueT As Int32

        Dim SchTime As Int32
        Dim hour As Int32
        Dim minute As Int32
        Dim Dur As Int32


        Dim uiSchData As DK_SchedulerDK45MKII.StructScheduler
        Dim pressDb As Double
        Dim pressDbe As Double

        readControl = CType(control, DK_SchedulerDK45MKII)
        For Each rowDatabase In DT_ParameterControls.Rows

            If rowDatabase.Item(7) = readControl.Name Then
                'Clear Weekly List
                parameterList = New List(Of StructScheduler)

                paramAddress = CType(rowDatabase.Item(1), Int32)

                For dayIndex = 0 To 15

                    ' Each record is 12 bytes long, so entry 3 starts 36 bytes past the parameter
                    ' address.
                    paramValue = bytesToInt(DK411_ConfigBuffer(paramAddress + (dayIndex * 12)), DK411_ConfigBuffer(paramAddress + 1 + (dayIndex * 12)))
                    SchTime = bytesToInt(DK411_ConfigBuffer(paramAddress + 2 + (dayIndex * 12)), DK411_ConfigBuffer((paramAddress + 3 + (dayIndex * 12))))
                    hour = bytesToInt(DK411_ConfigBuffer(paramAddress + 4 + (dayIndex * 12)), DK411_ConfigBuffer(paramAddress + 5 + (dayIndex * 12)))
                    minute = bytesToInt(DK411_ConfigBuffer(paramAddress + 6 + (dayIndex * 12)), DK411_ConfigBuffer(paramAddress + 7 + (dayIndex * 12)))

                    Dur = bytesToInt(DK411_ConfigBuffer(paramAddress + 8 + (dayIndex * 12)), DK411_ConfigBuffer(paramAddress + 9 + (dayIndex * 12)))

                    paramValueT = bytesToInt(DK411_ConfigBuffer(paramAddress + RqstEvntScd + (dayIndex * 12)), (DK411_ConfigBuffer(paramAddress + 11 + (dayIndex * 12))))

                    'Convert Pressure Values to Double
                    pressDb = CDbl(Decimal.Divide(New Decimal(paramValue), New Decimal(10)))

                    pressDbe = CDbl(Decimal.Divide(New Decimal(paramValueT), New Decimal(10)))

                    '-- Prepare Data TO Send to ComboBox
                    uiSchData = New StructScheduler

                    ' A day code outside 0 to 6 falls back to Days(0) instead of indexing past the
                    ' table.
                    If SchTime >= 0 And SchTime <= 6 Then
                        uiSchData.SchDay = Days(SchTime)
                    Else
                        uiSchData.SchDay = Days(0)
                    End If

                    uiSchData.SchHour = CUShort(hour)
                    uiSchData.SchMin = CUShort(minute)
                    uiSchData.SchDur = CUShort(Dur)
                    uiSchData.StrtPress = pressDb
                    uiSchData.StpPress = pressDbe
                    parameterList.Add(uiSchData)

                Next

                readControl.ParameterList = parameterList


            End If

        Next

    End Sub

    ''' <summary>
    ''' Loads a check box either from a single bit of a 16-bit word or from the whole word,
    ''' depending on whether column 2 contains BIT.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)
        Dim readControl As DK_CheckBox
        Dim rowDatabase As DataRow
        Dim paramAddress As Int32
        Dim paramValue As UInt16
        Dim bitPosDecoded As Int32
        Dim paramValueCheck As Int32
        Dim paramValueBit As Int32

        readControl = CType(control, DK_CheckBox)
        For Each rowDatabase In DT_ParameterControls.Rows
            If rowDatabase.Item(7) = readControl.Name Then

                paramAddress = CType(rowDatabase.Item(1), Int32)

                If rowDatabase.Item(2).ToString.Contains("BIT") Then
                    ' GetBitValue parses the bit position from the column 2 text, and
                    ' GetBitParameterValue extracts that bit from the unsigned word.
                    bitPosDecoded = GetBitValue(CType(rowDatabase.Item(2), String))
                    paramValue = BytesToUshort(DK411_ConfigBuffer(paramAddress), DK411_ConfigBuffer(paramAddress + 1))
                    paramValueBit = GetBitParameterValue(paramValue, bitPosDecoded)

                    readControl.ParameterValue = paramValueBit

                Else
                    paramValueCheck = bytesToInt(DK411_ConfigBuffer(paramAddress), DK411_ConfigBuffer(paramAddress + 1))

                    readControl.ParameterValue = paramValueCheck

                End If
            End If
        Next

    End Sub

    '--------------------------------------------------------------------------

    Private Sub LoadParameterFromBuffer_WL(ByVal control As Control)
        ' Loads a weekly list with seven 32-bit values, one per day, stored 4 bytes apart (28
        ' bytes in all).
        Dim readControl As WeeklyList
        Dim rowDatabase As DataRow

        Dim paramAddress As Int32
        Dim paramValue As Int32
        Dim paramValueLSW As UInt16
        Dim paramValueMSW As UInt16

        Dim IDx As Byte


        readControl = CType(control, WeeklyList)
        For Each rowDatabase In DT_ParameterControls.Rows
            If rowDatabase.Item(7) = control.Name Then

                paramAddress = CType(rowDatabase.Item(1), Int32)

                For IDx = 0 To (7 - 1)

                    '-- DK_Configurator needs a Special Index to send the selected Item !!!!
                    readControl.ParameterDayIndx = IDx

                    ' The low word is stored first, then the high word; day 3 uses bytes 12 to 15
                    ' past the parameter address.
                    paramValueLSW = BytesToUshort(DK411_ConfigBuffer(paramAddress + (IDx * 4)), DK411_ConfigBuffer(paramAddress + (IDx * 4) + 1))
                    paramValueMSW = BytesToUshort(DK411_ConfigBuffer(paramAddress + (IDx * 4) + 2), DK411_ConfigBuffer(paramAddress + (IDx * 4) + 3))
                    paramValue = UshortToInt32(paramValueLSW, paramValueMSW)

                    readControl.ParameterValue = paramValue

                Next

            End If
        Next

    End Sub

    '--------------------------------------------------------------------------

    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)

        ' Loads a combo box with a 16-bit value, extracting a bit or masking it when column 2 asks
        ' for it. Errors during decoding or assignment are reported and the loop goes on to the
        ' next row.
        Dim readControl As DK_ComboBox
        Dim rowDatabase As DataRow
        Dim paramAddress As Int32
        Dim paramValue As Int32
        Dim Buff_Size As Int32

        Dim ex As Exception
        Dim errDataStr As String

        readControl = CType(control, DK_ComboBox)
        For Each rowDatabase In DT_ParameterControls.Rows
            If rowDatabase.Item(7) = control.Name Then

                paramAddress = CType(rowDatabase.Item(1), Int32)
                Buff_Size = DK411_ConfigBuffer.Length

                ' This read is outside the Try block, so an offset past the end of the buffer is
                ' not caught by the handler below.
                paramValue = bytesToInt(DK411_ConfigBuffer(paramAddress), DK411_ConfigBuffer(paramAddress + 1))

                Try
                    If InStr(CType(rowDatabase.Item(2), String), "_BIT") Then

                        paramValue = GetBitParameterValue(paramValue, GetBitValue(CType(rowDatabase.Item(2), String)))
                    Else
                        If rowDatabase.Item(2) = "_LSDLNLd" Then
                            ' Keeps only the two lowest bits, so &H0006 becomes 2.
                            paramValue = paramValue And &H3
                        End If
                    End If

                    readControl.ReadValue = paramValue

                    ' Only output configuration parameters refresh the output text once the new
                    ' value is set.
                    If InStr(CType(rowDatabase.Item(0), String), "aOUTCONFIG") Then
                        GetOutputTextFromControl(readControl)
                    End If

                Catch ex

                    ' The warning shows column 4 in upper case so the user can see which parameter
                    ' failed.
                    errDataStr = CType(rowDatabase.Item(4), String)
                    errDataStr = errDataStr.ToUpperInvariant

                    MessageBox.Show("Undefined Parameter Value: " & errDataStr, "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End Try

            End If
        Next

    End Sub


End Class
End Namespace
