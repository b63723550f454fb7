' Fetches the latest event records from the device, drives and displays sixteen user outputs,
' copies register buffers and stages counter writes, all through the shared Modbus helpers
' SetMBVars, Glb_ReadHoldingRegister, Glb_WriteSingleRegister, MBRdRegBuf and MBRegisterDataVar.
' GetLastTenEvent reads the last event index, selects one or two event pages through
' SelectEvntPage and gathers up to ten records into EvntReadBuf. Button handlers do not talk to
' the device themselves: they store an index or value in fields (btnClckUserOutputsIdx,
' CounterSetVal, CounterSetAddr), set RequestType and raise RequestPending and FastRqstRspns.
' UploadUserOutputs later consumes the stored output index. UserOutputs_ReadFromDevice fills
' GlobalUserOutputState, which SetUserOutputs consults when it builds its write.
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Management
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One-based index of the newest event, read from register 11169; GetLastTenEvent derives from
    ''' it the page (64 events per page) and the slot within that page.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Receives the event registers, with records laid out 32 words apart; in a two-page read the
    ''' previous page's records come first and the current page's follow.
    ''' </summary>
    Public EvntReadBuf() As UInt16
    ''' <summary>
    ''' Number of events GetLastTenEvent placed in EvntReadBuf: the count from the current page,
    ''' plus the count from the previous page when the read spans two pages.
    ''' </summary>
    Public RdEvntNum As UInt16
    ''' <summary>
    ''' Target register for the request-13 counter write, set to 8211 to 8215 by the counter
    ''' buttons; the engine run-hours button leaves it unchanged.
    ''' </summary>
    Private CounterSetAddr As UInt16
    ''' <summary>
    ''' Value typed by the user for the pending counter write; every counter button shares it, so a
    ''' later click replaces a value not yet sent.
    ''' </summary>
    Private CounterSetVal As UInt32

#Region "Demand Cntrl"

#End Region

#Region "Log Page"
#End Region

#Region "User Output"

    ''' <summary>
    ''' One-based output number parsed from the clicked button's name suffix; UploadUserOutputs
    ''' passes it to SetUserOutputs.
    ''' </summary>
    Private btnClckUserOutputsIdx As Integer

    ''' <summary>
    ''' Returns 1 when every Modbus step succeeds, the failing step's status otherwise, or 0 on an
    ''' exception; EvntReadBuf and RdEvntNum change only on successful branches.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte
        Try
            Dim RetStatus As Byte
            Dim EvntPageNum As Byte = 0
            Dim EvntIxOfst As UInt16 = 0
            Dim ReadBlkAddr As UInt16 = 0
            Dim ReadRegCnt As Byte = 0
            Dim ReadEvntNum As Byte = 0
            Dim ReadOfstAddr As UInt16 = 0
            Dim ReadBlkSize As Integer

            Dim TotalEventsRead As Integer = 10
            ' Bit value 2 is set when the newest event is past page 0, bit value 1 when the
            ' current page alone holds at least ten events; the Byte starts at 0, so only mode 2
            ' needs reads from two pages.
            Dim EvntReadMode As Byte

            RetStatus = 0
            ' The last event index is one register at 11169; a failed read returns its status
            ' before any page is selected.
            SetMBVars(11169, 1, 1)
            RetStatus = Glb_ReadHoldingRegister()
            If (RetStatus = 1) Then
                LastEventIx = MBRdRegBuf(0)
            Else
                GetLastTenEvent = RetStatus
                Exit Function
            End If

            If LastEventIx > 0 Then
                ' The index is one-based: LastEventIx = 70 gives page 69 \ 64 = 1 and slot 69 Mod
                ' 64 = 5, so the current page holds six events.
                EvntPageNum = CByte((LastEventIx - 1) \ 64)
                EvntIxOfst = CUShort((LastEventIx - 1) Mod 64)
                RdEvntNum = 0

                If EvntPageNum > 0 Then
                    EvntReadMode = CByte(EvntReadMode Or 2)
                Else
                    EvntReadMode = CByte(EvntReadMode And 253)
                End If
                If ((EvntIxOfst + 1) >= TotalEventsRead) Then
                    EvntReadMode = CByte(EvntReadMode Or 1)
                Else
                    EvntReadMode = CByte(EvntReadMode And 254)
                End If

                ' Examples: 7 gives page 0, slot 6, mode 0 (seven events); 70 gives mode 2; 25
                ' gives page 0, slot 24, mode 1; 80 gives page 1, slot 15, mode 3.
                Select Case EvntReadMode
                    Case 0
                        'CALL MODBUS FUNCT TO SELECT PAGE N
                        RetStatus = SelectEvntPage(EvntPageNum)
                        If (RetStatus = 1) Then
                            ' Block reads always start from base 3072 plus 32 per slot, so which
                            ' page they return depends on the SelectEvntPage write made just
                            ' before.
                            Delay100ms(2)
                            'scall MODBUS FUCNT TO GET Events from (Page N: (EVNT_IDX - (TotalEventsRead-1)) -> Page N+1: EVNT_IDX)
                            ReadBlkAddr = 3072 'Event Block Array Start Address (TimeStamp DataPool)
                            ReadRegCnt = 32 'Event Block Array Size (TimeStamp DataPool)
                            ' Mode 0 reads every event on page 0 from slot 0, which is fewer than
                            ' ten.
                            ReadEvntNum = CByte(EvntIxOfst + 1)
                            SetMBVars(ReadBlkAddr, ReadRegCnt, ReadEvntNum)
                            RetStatus = Glb_ReadHoldingRegister()
                            If (RetStatus = 1) Then
                                For i = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(i) = MBRdRegBuf(i)
                                Next
                                RdEvntNum = ReadEvntNum
                            Else
                                GetLastTenEvent = RetStatus
                                Exit Function
                            End If
                        Else
                            GetLastTenEvent = RetStatus
                            Exit Function
                        End If
                    Case 2
                        'CALL MODBUS FUNCT TO SELECT PAGE N-1
                        RetStatus = SelectEvntPage(CByte(EvntPageNum - 1))
                        If (RetStatus = 1) Then
                            Delay100ms(2)
                            'scall MODBUS FUCNT TO GET Events from (Page N: (EVNT_IDX - (TotalEventsRead-1)) -> Page N+1: EVNT_IDX)
                            ReadOfstAddr = CUShort(64 - (TotalEventsRead - (EvntIxOfst + 1))) 'ADDR CNT Reset Ofset on Page
                            ReadBlkAddr = CUShort(3072 + (32 * ReadOfstAddr)) 'Event Block Array Start Address (TimeStamp DataPool)
                            ReadRegCnt = 32 'Event Block Array Size (TimeStamp DataPool)
                            ReadEvntNum = CByte(TotalEventsRead - (EvntIxOfst + 1))
                            SetMBVars(ReadBlkAddr, ReadRegCnt, ReadEvntNum)
                            RetStatus = Glb_ReadHoldingRegister()
                            If (RetStatus = 1) Then
                                For i = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(i) = MBRdRegBuf(i)
                                Next
                                RdEvntNum = ReadEvntNum
                            Else
                                GetLastTenEvent = RetStatus
                                Exit Function
                            End If
                            'CALL MODBUS FUNCT TO SELECT PAGE N
                            RetStatus = SelectEvntPage(EvntPageNum)
                            If (RetStatus = 1) Then
                                Delay100ms(2)
                                'scall MODBUS FUCNT TO GET Events from (Page N: (EVNT_IDX - (TotalEventsRead-1)) -> Page N+1: EVNT_IDX)
                                ReadBlkAddr = 3072 'Event Block Array Start Address (TimeStamp DataPool)
                                ReadRegCnt = 32 'Event Block Array Size (TimeStamp DataPool)
                                ReadEvntNum = CByte(EvntIxOfst + 1)
                                SetMBVars(ReadBlkAddr, ReadRegCnt, ReadEvntNum)
                                RetStatus = Glb_ReadHoldingRegister()
                                If (RetStatus = 1) Then
                                    ' Current-page records go after the older ones: 4 events × 32
                                    ' = 128, so slot 0 of page N lands at EvntReadBuf(128), and
                                    ' RdEvntNum becomes 4 + 6 = 10.
                                    ReadBlkSize = (TotalEventsRead - (EvntIxOfst + 1)) * 32
                                    For i = 0 To MBRdRegBufIx - 1
                                        EvntReadBuf(i + ReadBlkSize) = MBRdRegBuf(i)
                                    Next
                                    RdEvntNum += ReadEvntNum
                                Else
                                    GetLastTenEvent = RetStatus
                                    Exit Function
                                End If
                            Else
                                GetLastTenEvent = RetStatus
                                Exit Function
                            End If
                        Else
                            GetLastTenEvent = RetStatus
                            Exit Function
                        End If
                    Case 1, 3
                        'CALL MODBUS FUNCT TO SELECT PAGE N
                        RetStatus = SelectEvntPage(EvntPageNum)
                        If (RetStatus = 1) Then
                            Delay100ms(2)
                            'scall MODBUS FUCNT TO GET Events from (Page N: (EVNT_IDX - (TotalEventsRead-1)) -> Page N+1: EVNT_IDX)
                            ReadOfstAddr = CUShort(EvntIxOfst - TotalEventsRead + 1)
                            ReadBlkAddr = CUShort(3072 + (32 * ReadOfstAddr)) 'Event Block Array Start Address (TimeStamp DataPool)
                            ReadRegCnt = 32 'Event Block Array Size (TimeStamp DataPool)
                            ReadEvntNum = CByte(TotalEventsRead)
                            SetMBVars(ReadBlkAddr, ReadRegCnt, ReadEvntNum)
                            RetStatus = Glb_ReadHoldingRegister()
                            If (RetStatus = 1) Then
                                For i = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(i) = MBRdRegBuf(i)
                                Next
                                RdEvntNum = ReadEvntNum
                            Else
                                GetLastTenEvent = RetStatus
                                Exit Function
                            End If
                        Else
                            GetLastTenEvent = RetStatus
                            Exit Function
                        End If
                End Select
            Else
                ' A LastEventIx of 0 means no events: the successful status 1 is returned without
                ' a page read, and RdEvntNum keeps its earlier value.
                GetLastTenEvent = RetStatus
                Exit Function
            End If

            GetLastTenEvent = RetStatus
        Catch ex As Exception
            If gblDebug Then MsgBox("GetLastTenEvent() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes the page number to register 8199 through MBRegisterDataVar and returns the write
    ''' status, or 0 on an exception, which GetLastTenEvent treats as a failure.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try
            Dim RetStatus As Byte = 0
            SetMBVars(8199, 1, 1)
            MBRegisterDataVar = PageNum
            RetStatus = Glb_WriteSingleRegister()
            SelectEvntPage = RetStatus
        Catch ex As Exception
            If gblDebug Then MsgBox("SelectEvntPage() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

#End Region

#Region "Relay Output"

    ''' <summary>
    ''' All sixteen output buttons share this handler; on an exception both request flags are
    ''' cleared so no half-prepared request stays pending.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_15.Click, Btn_UserOutputs_16.Click, Btn_UserOutputs_14.Click, Btn_UserOutputs_13.Click, Btn_UserOutputs_12.Click, Btn_UserOutputs_11.Click, Btn_UserOutputs_9.Click, Btn_UserOutputs_8.Click, Btn_UserOutputs_7.Click, Btn_UserOutputs_6.Click, Btn_UserOutputs_5.Click, Btn_UserOutputs_3.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_1.Click, Btn_UserOutputs_4.Click, Btn_UserOutputs_10.Click
        Try
            btnUserOutputClick(CType(sender, Button))
        Catch ex As Exception
            If gblDebug Then MessageBox.Show("Btn_UserOutputs_Click() --> " & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Bit n - 1 holds output n's state as last read from register 11560 by
    ''' UserOutputs_ReadFromDevice.
    ''' </summary>
    Public GlobalUserOutputState As UInt16
    ''' <summary>
    ''' index is one-based (1 to 16) and selects bit index - 1 of GlobalUserOutputState.
    ''' </summary>
    Public Sub SetUserOutputs(ByVal index As Integer)
        Try
            Dim Return_Status As Integer
            Dim RegisterAddr As UInt16
            Dim byteStatus As Integer
            Dim Temp As Integer

            ' Example: index 3 tests bit 2, mask 4.
            byteStatus = (GlobalUserOutputState And (1 << (index - 1)))
            RegisterAddr = Convert.ToUInt16(index)

            ' The written word carries the output number in the low bits and that output's last
            ' read state in bit 15: index 3 currently on gives 0x8003, currently off gives 0x0003.
            If (byteStatus > 0) Then
                RegisterAddr = CUShort(RegisterAddr Or (1 << 15))
            Else
                RegisterAddr = CUShort(RegisterAddr Or (0 << 15))
            End If

            Return_Status = 0
            MBRegisterDataVar = RegisterAddr 'C_ON  'Control ON Address 
            ' The word goes to register 8201 as a single-register write; the caller is not told
            ' the status.
            SetMBVars(8201, 1, 1) 'Callibration Control Address   
            Return_Status = Glb_WriteSingleRegister()
            If (Return_Status = 1) Then
                Temp = 0
            End If
        Catch ex As Exception
            If gblDebug Then MsgBox("SetUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub Update_UserOutputsNames(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click, lbl_UserOutputs_4.Click, lbl_UserOutputs_5.Click, lbl_UserOutputs_6.Click, lbl_UserOutputs_7.Click, lbl_UserOutputs_8.Click, lbl_UserOutputs_9.Click, lbl_UserOutputs_10.Click, lbl_UserOutputs_11.Click, lbl_UserOutputs_12.Click, lbl_UserOutputs_13.Click, lbl_UserOutputs_14.Click, lbl_UserOutputs_15.Click, lbl_UserOutputs_16.Click
        Try
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If gblDebug Then MsgBox("Update_UserOutputsNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Label texts come from the settings UserRelay1 to UserRelay16; this runs after a rename and
    ''' whenever any label is clicked.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
        lbl_UserOutputs_4.Text = My.Settings.UserRelay4
        lbl_UserOutputs_5.Text = My.Settings.UserRelay5
        lbl_UserOutputs_6.Text = My.Settings.UserRelay6
        lbl_UserOutputs_7.Text = My.Settings.UserRelay7
        lbl_UserOutputs_8.Text = My.Settings.UserRelay8
        lbl_UserOutputs_9.Text = My.Settings.UserRelay9
        lbl_UserOutputs_10.Text = My.Settings.UserRelay10
        lbl_UserOutputs_11.Text = My.Settings.UserRelay11
        lbl_UserOutputs_12.Text = My.Settings.UserRelay12
        lbl_UserOutputs_13.Text = My.Settings.UserRelay13
        lbl_UserOutputs_14.Text = My.Settings.UserRelay14
        lbl_UserOutputs_15.Text = My.Settings.UserRelay15
        lbl_UserOutputs_16.Text = My.Settings.UserRelay16
    End Sub

    Public Sub UserOutputs_ReadFromDevice()
        Try
            Dim RetStatus As Short
            Dim OutputStatus As UInt16
            Dim OutputState As UInt16
            Dim OutputIX As Integer

            ' One register at 11560 holds all sixteen output states as a bitmask.
            SetMBVars(11560, 1, 1) 'Digital Outputs
            RetStatus = Glb_ReadHoldingRegister()
            ' This read accepts any positive status, while the other reads here require exactly 1.
            If (RetStatus > 0) Then
                OutputStatus = MBRdRegBuf(0)
                GlobalUserOutputState = MBRdRegBuf(0)
                ' Bit IX drives indicator IX + 1: a mask of 0x0005 lights outputs 1 and 3 and
                ' turns the rest off.
                For IX = 0 To 15
                    OutputIX = ((CUInt(OutputStatus >> (IX)) And 1))                  'Select Relay State based on RISE TABLE Control Address
                    If (OutputIX > 0) Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", IX + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", IX + 1, 0)
                    End If
                Next
            End If
        Catch ex As Exception
            If gblDebug Then MsgBox("UserOutputs_ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' type is a name prefix and index a one-based number; only the control named exactly prefix
    ''' &amp; index is changed, and the search stops at it.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        For Each ctrl As Control In TblLayout_UserOutputs.Controls
            If (ctrl.Name.ToString.Contains(type)) Then
                ' The exact comparison keeps index 1 from matching PctBx_UserOutputs_10 to _16,
                ' which the Contains test alone would accept.
                If ((type & index.ToString) = ctrl.Name.ToString) Then
                    Set_UserOutputsState(state, ctrl)
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any positive State shows the on image; zero or a negative value shows the off image.
    ''' </summary>
    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try
            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.Resources.YlwLedYlwOff
            End If
        Catch ex As Exception
            If gblDebug Then MsgBox("Set_UserOutputsState() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub UserOutputs_SetLabelNames(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick, lbl_UserOutputs_5.MouseDoubleClick, lbl_UserOutputs_6.MouseDoubleClick, lbl_UserOutputs_7.MouseDoubleClick, lbl_UserOutputs_8.MouseDoubleClick, lbl_UserOutputs_9.MouseDoubleClick, lbl_UserOutputs_10.MouseDoubleClick, lbl_UserOutputs_11.MouseDoubleClick, lbl_UserOutputs_12.MouseDoubleClick, lbl_UserOutputs_13.MouseDoubleClick, lbl_UserOutputs_14.MouseDoubleClick, lbl_UserOutputs_15.MouseDoubleClick, lbl_UserOutputs_16.MouseDoubleClick
        Try
            Dim tempCntl As Control = DirectCast(sender, Control)
            Dim str2 As String
            Dim index As Integer
            Dim newName As String
            ' The first 16 characters are the prefix lbl_UserOutputs_ and the rest is the output
            ' number; a suffix that fails to parse leaves index 0, which no Case matches, so
            ' nothing is stored.
            If (tempCntl.Name.Length > 16) Then
                str2 = tempCntl.Name.ToString.Substring(16, tempCntl.Name.ToString.Length - 16)
                index = 0
                Integer.TryParse(str2, index)
                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                newName = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                ' Exit Try also skips the label refresh below, so the labels stay as they were.
                If String.IsNullOrEmpty(newName) Then Exit Try
                Select Case (index)
                    Case 1
                        My.Settings.UserRelay1 = newName
                    Case 2
                        My.Settings.UserRelay2 = newName
                    Case 3
                        My.Settings.UserRelay3 = newName
                    Case 4
                        My.Settings.UserRelay4 = newName
                    Case 5
                        My.Settings.UserRelay5 = newName
                    Case 6
                        My.Settings.UserRelay6 = newName
                    Case 7
                        My.Settings.UserRelay7 = newName
                    Case 8
                        My.Settings.UserRelay8 = newName
                    Case 9
                        My.Settings.UserRelay9 = newName
                    Case 10
                        My.Settings.UserRelay10 = newName
                    Case 11
                        My.Settings.UserRelay11 = newName
                    Case 12
                        My.Settings.UserRelay12 = newName
                    Case 13
                        My.Settings.UserRelay13 = newName
                    Case 14
                        My.Settings.UserRelay14 = newName
                    Case 15
                        My.Settings.UserRelay15 = newName
                    Case 16
                        My.Settings.UserRelay16 = newName
                End Select
            End If
            ' Reloads every label from the settings, so the renamed one shows its new text.
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If gblDebug Then MsgBox("UserOutputs_SetLabelNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Only records which output to change and raises request 17 with the fast-response flag; no
    ''' Modbus write happens here.
    ''' </summary>
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Try
            Dim Ketho As String
            ' Btn_UserOutputs_ is 16 characters, so the remainder is the output number; a name no
            ' longer than that keeps the previous index, and an unparsable suffix sets it to 0.
            If (btnClickedUserOutput.Name.ToString.Length > 16) Then
                Ketho = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                btnClckUserOutputsIdx = 0
                Integer.TryParse(Ketho, btnClckUserOutputsIdx)
            End If

            RequestType = 17
            RequestPending = True
            FastRqstRspns = True
        Catch ex As Exception
            If gblDebug Then MessageBox.Show("btnUserOutputClick() --> " & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends the output write for the index stored by btnUserOutputClick; nothing is sent while
    ''' ConnectStatus is False.
    ''' </summary>
    Private Sub UploadUserOutputs()
        Try
            If ConnectStatus Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If
        Catch ex As Exception
            If gblDebug Then MsgBox("UploadUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region "Read Write Operations"
    ''' <summary>
    ''' Copies the first 3000 words of MBRdRegBuf into the object's flash array at the same
    ''' positions; both arrays need at least 3000 elements, and with no handler here an index error
    ''' reaches the caller.
    ''' </summary>
    Public Sub MoveToMemoryObject(ByRef mObj As Device_Memory_Object)
        Dim Ix As Integer
        For Ix = 0 To 2999
            mObj.FLASH_Memory_ArryUShort(Ix) = MBRdRegBuf(Ix)
        Next
    End Sub

    ''' <summary>
    ''' The loop bound is inclusive, so WordsCount + 1 words are copied: baseAddr 10 and WordsCount
    ''' 4 move source 10 to 14 into destination 0 to 4; an index error reaches the caller.
    ''' </summary>
    Public Sub UpdateBufferForOldFunctions(ByVal baseAddr As Integer, ByVal WordsCount As Integer, ByRef SourceBuffer() As UInt16, ByRef DestBuffer() As UInt16)
        Dim ix As Integer = 0
        Dim EndAddr As Integer
        For EndAddr = baseAddr To baseAddr + WordsCount
            DestBuffer(ix) = SourceBuffer(EndAddr)
            ix += 1
        Next
    End Sub

    ''' <summary>
    ''' Same inclusive copy as UpdateBufferForOldFunctions, but writing from DestBaseAddrOfset:
    ''' offset 100, baseAddr 10 and WordsCount 4 fill destination 100 to 104.
    ''' </summary>
    Public Sub UpdateBufferFromOldFunctions(ByVal DestBaseAddrOfset As Integer, ByVal baseAddr As Integer, ByVal WordsCount As Integer, ByRef SourceBuffer() As UInt16, ByRef DestBuffer() As UInt16)
        Dim ix As Integer = DestBaseAddrOfset
        Dim EndAddr As Integer
        For EndAddr = baseAddr To baseAddr + WordsCount
            DestBuffer(ix) = SourceBuffer(EndAddr)
            ix += 1
        Next
    End Sub

    ''' <summary>
    ''' Inclusive copy of WordsCount + 1 words, with the destination offset and buffer given before
    ''' the source ones; an index error is caught, leaving the words already copied in place.
    ''' </summary>
    Public Sub UpdateModBusWriteRegisters(ByVal DestOfset As Integer, ByVal SourceOfset As Integer, ByVal WordsCount As Integer, ByRef DestBuffer() As UInt16, ByRef SourceBuffer() As UInt16)
        Try
            Dim ix As Integer = DestOfset
            Dim EndAddr As Integer
            For EndAddr = SourceOfset To SourceOfset + WordsCount
                DestBuffer(ix) = SourceBuffer(EndAddr)
                ix += 1
            Next
        Catch ex As Exception
            If gblDebug Then MsgBox("UpdateModBusWriteRegisters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region "Logo..."
    ''' <summary>
    ''' Opens the logo form modally and keeps the instance in MBVariable.FrmLogo.
    ''' </summary>
    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click
        MBVariable.FrmLogo = New frmLogo()
        MBVariable.FrmLogo.ShowDialog()
    End Sub
#End Region

#Region "Engine Stats"

    ''' <summary>
    ''' Non-numeric text shows CntrsSetClearMsg4 and numeric text failing IsUShort shows
    ''' CntrsSetClearMsg3; only accepted input stores CounterSetVal and raises request 18, without
    ''' touching CounterSetAddr. Exceptions are swallowed without a message.
    ''' </summary>
    Private Sub btn_EngineRunHours_write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        Try
            Dim inpstr As String
            Dim tempEngineRunHoursCnt As UInt32 = 0

            inpstr = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus")
            If (IsNumeric(inpstr)) Then
                If (IsUShort(inpstr)) Then
                    UInt32.TryParse(inpstr, tempEngineRunHoursCnt)
                    CounterSetVal = tempEngineRunHoursCnt

                    'EngineRunHours
                    RequestType = 18
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reports the result of WriteEngineRunHoursUint32 with CntrsSetClearMsg1 on True or
    ''' CntrsSetClearMsg2 on False; exceptions are swallowed.
    ''' </summary>
    Private Sub SetEngineRunHours()
        Try
            If WriteEngineRunHoursUint32() Then
                MsgBox(languageDict("CntrsSetClearMsg1"))
            Else
                MsgBox(languageDict("CntrsSetClearMsg2"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The counter buttons share request 13 and differ only in CounterSetAddr, 8211 here;
    ''' validation matches the run-hours button but uses IsUint32.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim inpstr As String
            Dim tempEngineRunHoursCnt As UInt32 = 0

            inpstr = InputBox(languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus")
            If (IsNumeric(inpstr)) Then
                If (IsUint32(inpstr)) Then
                    UInt32.TryParse(inpstr, tempEngineRunHoursCnt)
                    CounterSetVal = tempEngineRunHoursCnt
                    CounterSetAddr = 8211

                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the mains kWh button, targeting register 8212.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Try
            Dim inpstr As String
            Dim tempEngineRunHoursCnt As UInt32 = 0

            inpstr = InputBox(languageDict("SetMainsTotalKVArh(Ind)") & " :", "Rainbow Plus")
            If (IsNumeric(inpstr)) Then
                If (IsUint32(inpstr)) Then
                    UInt32.TryParse(inpstr, tempEngineRunHoursCnt)
                    CounterSetVal = tempEngineRunHoursCnt
                    CounterSetAddr = 8212

                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the mains kWh button, targeting register 8213.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Try
            Dim inpstr As String
            Dim tempEngineRunHoursCnt As UInt32 = 0

            inpstr = InputBox(languageDict("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus")
            If (IsNumeric(inpstr)) Then
                If (IsUint32(inpstr)) Then
                    UInt32.TryParse(inpstr, tempEngineRunHoursCnt)
                    CounterSetVal = tempEngineRunHoursCnt
                    CounterSetAddr = 8213

                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the mains kWh button, targeting register 8214.
    ''' </summary>
    Private Sub Btn_SetExportedKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim inpstr As String
            Dim tempEngineRunHoursCnt As UInt32 = 0

            inpstr = InputBox(languageDict("SetExportedKWh") & " :", "Rainbow Plus")
            If (IsNumeric(inpstr)) Then
                If (IsUint32(inpstr)) Then
                    UInt32.TryParse(inpstr, tempEngineRunHoursCnt)
                    CounterSetVal = tempEngineRunHoursCnt
                    CounterSetAddr = 8214

                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the mains kWh button, targeting register 8215 with the fuel filling count.
    ''' </summary>
    Private Sub Btn_SetFuelCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelCounter.Click
        Try
            Dim inpstr As String
            Dim tempEngineRunHoursCnt As UInt32 = 0

            inpstr = InputBox(languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus")
            If (IsNumeric(inpstr)) Then
                If (IsUint32(inpstr)) Then
                    UInt32.TryParse(inpstr, tempEngineRunHoursCnt)
                    CounterSetVal = tempEngineRunHoursCnt
                    CounterSetAddr = 8215

                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
End Namespace
