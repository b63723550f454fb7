' Reads the device's event log and its sixteen user outputs over Modbus-style register calls, and
' queues counter writes that the user types in. Every device call follows the same order:
' SetMBVars sets the register window, then Glb_ReadHoldingRegister or Glb_WriteSingleRegister
' runs, and a status of 1 counts as success. Click handlers do not talk to the device. They store
' an index or value in a form field, set RequestType, and raise RequestPending and FastRqstRspns.
' UploadUserOutputs later uses the stored output index to make the write. GlobalUserOutputState
' holds the last output word read, and SetUserOutputs builds its register value from it.
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Output number (1 to 16) taken from the last clicked output button; UploadUserOutputs sends
    ''' it. It keeps its old value when a button name's suffix does not parse.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer
    ''' <summary>
    ''' Count of logged events as read from the device by GetLastTenEvent. Zero means the log is
    ''' empty.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Receives the raw words of the newest events from GetLastTenEvent. Older events come first,
    ''' and each event takes 32 words.
    ''' </summary>
    Public EvntReadBuf() As UShort
    Public RdEvntNum As UShort
    ''' <summary>
    ''' Set by the click handlers to queue a device request. The exception paths clear it again.
    ''' </summary>
    Public RequestPending As Boolean
    Public RequestType As Integer
    ''' <summary>
    ''' Pending counter write, filled by the counter buttons. These are single fields, so only the
    ''' most recent accepted entry is kept.
    ''' </summary>
    Dim CounterSetAddr As UShort, CounterSetVal As UInt32
    ''' <summary>
    ''' Last output word read by UserOutputs_ReadFromDevice. Bit n-1 is output n.
    ''' </summary>
    Public GlobalUserOutputState As UShort
    ''' <summary>
    ''' Fetches up to ten of the newest events from a log paged in 64-event pages. Each call selects
    ''' a page with SelectEvntPage, then reads a window in which each event slot is 32 registers
    ''' from &amp;HC00. Returns 1 on success, the failing status otherwise, and 0 on an exception.
    ''' </summary>
    Function GetLastTenEvent() As Byte
        Try
            Dim qryStatus As Byte = 0
            Dim OcurredEvntidx As Integer
            Const RqstNum As Integer = 10
            Dim offset As Byte
            Dim reqOffset As UShort
            Dim pageOffset As UShort
            Dim RqstOffset As UShort
            Dim NstdArrayIx As UShort
            Dim OffsetReqNum As Byte
            Dim reqNum As Byte
            Dim arryIx As Integer
            Dim CopyValue As Integer
            'LastEventIx
            SetMBVars(11169, 1, 1)
            qryStatus = Glb_ReadHoldingRegister()
            If qryStatus = 1 Then   'Success
                LastEventIx = MBRdRegBuf(0)
            Else
                Return (qryStatus)
            End If

            ' With no events, the status 1 from the count read is returned, and RdEvntNum and
            ' EvntReadBuf are left as they were.
            If LastEventIx > 0 Then
                OcurredEvntidx = LastEventIx - 1
                offset = 0
                reqOffset = 0
                pageOffset = 0
                RqstOffset = 0
                reqNum = 0
                NstdArrayIx = 0
                ' Splits the newest event index into a page number and a position on that page.
                ' For example, LastEventIx 70 gives index 69, so offset = 1 and reqOffset = 5.
                offset = (OcurredEvntidx \ 64)
                reqOffset = OcurredEvntidx Mod 64
                RdEvntNum = 0
                ' Bit 2 marks that an earlier page exists.
                If offset > 0 Then  'More than one Page
                    OffsetReqNum = OffsetReqNum Or 2
                Else
                    OffsetReqNum = OffsetReqNum And &HFDUS
                End If
                ' Bit 1 marks that the current page alone holds ten events. The Select below runs
                ' on this two-bit code.
                If (reqOffset + 1) >= RqstNum Then  'Only One page requred
                    OffsetReqNum = OffsetReqNum Or 1
                Else
                    OffsetReqNum = OffsetReqNum And &HFEUS
                End If
                Select Case OffsetReqNum
                    ' No earlier page and fewer than ten events. For example, LastEventIx 5 gives
                    ' reqOffset 4, a read from &HC00, and RdEvntNum = 5.
                    Case 0  '***************** All Required Read From One Page *************************************
                        qryStatus = SelectEvntPage(offset)
                        If qryStatus = 1 Then   'if SUCCESS
                            Delay100ms(2)
                            RqstOffset = &HC00US
                            reqNum = 32
                            NstdArrayIx = reqOffset + 1
                            SetMBVars(RqstOffset, reqNum, NstdArrayIx)
                            qryStatus = Glb_ReadHoldingRegister()
                            If qryStatus = 1 Then   'SUCCESS
                                For arryIx = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(arryIx) = MBRdRegBuf(arryIx)
                                Next
                                RdEvntNum = NstdArrayIx
                            Else
                                Return (qryStatus)
                            End If
                        Else 'if ERROR
                            Return (qryStatus)
                        End If
                    ' The newest page holds fewer than ten events, so the rest come from the end
                    ' of the previous page. With LastEventIx 70: page 0 is read from slot
                    ' 64-(10-6) = 60 for 4 events, then page 1 from slot 0 for 6 events. The
                    ' second copy starts at word (10-6)*32 = 128, and RdEvntNum becomes 10.
                    Case 2  '***************** All Required Read From Tow Pages *************************************
                        qryStatus = SelectEvntPage(offset - 1)  'Move to Prevew Page
                        If qryStatus = 1 Then   'if SUCCESS
                            Delay100ms(2)
                            pageOffset = 64 - (RqstNum - (reqOffset + 1))
                            RqstOffset = &HC00US + (32 * pageOffset)
                            reqNum = 32
                            NstdArrayIx = RqstNum - reqOffset - 1
                            SetMBVars(RqstOffset, reqNum, NstdArrayIx)
                            qryStatus = Glb_ReadHoldingRegister()
                            If qryStatus = 1 Then   'SUCCESS
                                For arryIx = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(arryIx) = MBRdRegBuf(arryIx)
                                Next
                                RdEvntNum = NstdArrayIx
                            Else
                                Return (qryStatus)
                            End If
                            qryStatus = SelectEvntPage(offset)
                            If qryStatus = 1 Then   'if SUCCESS
                                Delay100ms(2)
                                RqstOffset = &HC00US
                                reqNum = 32
                                NstdArrayIx = reqOffset + 1
                                SetMBVars(RqstOffset, reqNum, NstdArrayIx)
                                qryStatus = Glb_ReadHoldingRegister()
                                If qryStatus = 1 Then   'SUCCESS
                                    ' Skips past the words of the older events already copied, so
                                    ' the buffer stays in time order.
                                    CopyValue = ((RqstNum - (reqOffset + 1)) * 32)
                                    For arryIx = 0 To MBRdRegBufIx - 1
                                        EvntReadBuf(arryIx + CopyValue) = MBRdRegBuf(arryIx)
                                    Next
                                    RdEvntNum = RdEvntNum + NstdArrayIx
                                Else
                                    Return (qryStatus)
                                End If
                            Else 'if ERROR
                                Return (qryStatus)
                            End If
                        Else 'if ERROR
                            Return (qryStatus)
                        End If
                    ' The current page holds at least ten events, so there is one read of the last
                    ' ten slots. For example, reqOffset 19 gives pageOffset 19-10+1 = 10 and an
                    ' address of &HC00+320.
                    Case 1, 3 '***************** Last 10 Are Required ************************************************************
                        qryStatus = SelectEvntPage(offset)
                        If qryStatus = 1 Then   'if SUCCESS
                            Delay100ms(2)
                            pageOffset = (reqOffset - RqstNum) + 1
                            RqstOffset = &HC00US + (32 * pageOffset)
                            reqNum = 32
                            NstdArrayIx = RqstNum
                            SetMBVars(RqstOffset, reqNum, NstdArrayIx)
                            qryStatus = Glb_ReadHoldingRegister()
                            If qryStatus = 1 Then   'SUCCESS
                                For arryIx = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(arryIx) = MBRdRegBuf(arryIx)
                                Next
                                RdEvntNum = NstdArrayIx
                            Else
                                Return (qryStatus)
                            End If
                        Else 'if ERROR
                            Return (qryStatus)
                        End If
                End Select

            Else
                Return (qryStatus)
            End If

            Return (qryStatus)
        Catch ex As Exception
            If (False) Then
                Call MsgBox("GetLastTenEvent() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' A zero status makes callers treat an exception like any other failed transaction.
            Return (0)
        End Try
    End Function
    ''' <summary>
    ''' Writes the page number to a single register so that later reads of the &amp;HC00 window
    ''' return that page. Returns the write status, or 0 on an exception.
    ''' </summary>
    Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try
            Dim qryStatus As Byte = 0
            SetMBVars(8199, 1, 1)
            MBRegisterDataVar = PageNum
            qryStatus = Glb_WriteSingleRegister()
            Return (qryStatus)
        Catch ex As Exception
            If (False) Then
                Call MsgBox("SelectEvntPage() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function
    Private Sub Btn_UserOutputs_Click(sender As Object, e As EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_3.Click, Btn_UserOutputs_4.Click, Btn_UserOutputs_5.Click, Btn_UserOutputs_6.Click, Btn_UserOutputs_7.Click, Btn_UserOutputs_8.Click, Btn_UserOutputs_9.Click, Btn_UserOutputs_10.Click, Btn_UserOutputs_11.Click, Btn_UserOutputs_12.Click, Btn_UserOutputs_13.Click, Btn_UserOutputs_14.Click, Btn_UserOutputs_15.Click, Btn_UserOutputs_16.Click
        Try
            btnUserOutputClick(DirectCast(sender, Button))
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("Btn_UserOutputs_Click() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Clears the request flags so an exception during the click does not leave a half-set
            ' request queued.
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub
    ''' <summary>
    ''' Sends the output number to the device with bit 15 set when that output's bit is currently on
    ''' in GlobalUserOutputState. For example, index 3 with state &amp;H0004 writes &amp;H8003, and
    ''' with state 0 writes &amp;H0003. Expects index 1 to 16 and a recent
    ''' UserOutputs_ReadFromDevice.
    ''' </summary>
    Sub SetUserOutputs(ByVal index As Integer)
        Try
            Dim stateMaskVar As Integer = (GlobalUserOutputState And (1 << (index - 1)))
            Dim index16 As UInt16 = Convert.ToUInt16(index)
            If stateMaskVar > 0 Then
                index16 = index16 Or &H8000US
            Else
                index16 = index16 Or 0
            End If
            Dim qryStatus As Byte = 0
            MBRegisterDataVar = index16
            SetMBVars(8201, 1, 1)
            qryStatus = Glb_WriteSingleRegister()
            If qryStatus = 1 Then
                Dim idx As Integer = 0
            End If
            Exit Sub
        Catch ex As Exception
            If (False) Then
                Call MsgBox("SetUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Public Sub Update_UserOutputsNames(sender As Object, e As EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click, lbl_UserOutputs_4.Click, lbl_UserOutputs_5.Click, lbl_UserOutputs_6.Click, lbl_UserOutputs_7.Click, lbl_UserOutputs_8.Click, lbl_UserOutputs_9.Click, lbl_UserOutputs_10.Click, lbl_UserOutputs_11.Click, lbl_UserOutputs_12.Click, lbl_UserOutputs_13.Click, lbl_UserOutputs_14.Click, lbl_UserOutputs_15.Click, lbl_UserOutputs_16.Click
        Try
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If (False) Then
                Call MsgBox("Update_UserOutputsNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies the sixteen stored output names onto the labels. The setting number matches the label
    ''' number.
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
    ''' <summary>
    ''' Reads the output state word, stores it in GlobalUserOutputState, and sets each of the
    ''' sixteen LEDs from its bit. For example, &amp;H0005 lights outputs 1 and 3 and turns the rest
    ''' off. On a failed read, neither the state nor the LEDs change.
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()
        Try
            SetMBVars(&H2D28US, 1, 1)
            Dim MBStatus As Short = Glb_ReadHoldingRegister()
            ' Only status 1 is accepted here, as in the event reads.
            If MBStatus = 1 Then
                Dim UserOutputsStateReg As UInt16 = MBRdRegBuf(0)
                GlobalUserOutputState = MBRdRegBuf(0)
                For idx As Integer = 0 To 15
                    If ((UserOutputsStateReg >> (idx And 15)) And 1) > 0 Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", idx + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", idx + 1, 0)
                    End If
                Next
            End If

            Exit Sub
        Catch ex As Exception
            If (False) Then
                Call MsgBox("UserOutputs_ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Finds the control whose name is exactly type followed by index and sets its LED image. The
    ''' exact compare keeps "..._1" from also matching "..._10" to "..._16". Only the first match is
    ''' changed, and nothing happens if no control matches.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        For Each cntrl As Control In TblLayout_UserOutputs.Controls
            If cntrl.Name.ToString.Contains(type) Then
                Dim ctrlType As String = type & index.ToString
                Dim Str2 As String = cntrl.Name.ToString
                If ctrlType = Str2 Then
                    Set_UserOutputsState(state, cntrl)
                    Exit Sub
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Any state above zero shows the on image; zero or a negative value shows the off image.
    ''' </summary>
    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try
            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If
        Catch ex As Exception
            If (False) Then
                Call MsgBox("Set_UserOutputsState() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Private Sub UserOutputs_SetLabelNames(sender As Object, e As MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick, lbl_UserOutputs_5.MouseDoubleClick, lbl_UserOutputs_6.MouseDoubleClick, lbl_UserOutputs_7.MouseDoubleClick, lbl_UserOutputs_8.MouseDoubleClick, lbl_UserOutputs_9.MouseDoubleClick, lbl_UserOutputs_10.MouseDoubleClick, lbl_UserOutputs_11.MouseDoubleClick, lbl_UserOutputs_12.MouseDoubleClick, lbl_UserOutputs_13.MouseDoubleClick, lbl_UserOutputs_14.MouseDoubleClick, lbl_UserOutputs_15.MouseDoubleClick, lbl_UserOutputs_16.MouseDoubleClick
        Try
            Dim tmpCntrl As Control = DirectCast(sender, Control)
            ' Both label and button names share a 16-character prefix, so the number is whatever
            ' follows it. For example, "lbl_UserOutputs_12" gives 12, and a suffix that does not
            ' parse gives 0.
            If tmpCntrl.Name.Length > 16 Then
                Dim tmpStr As String = tmpCntrl.Name.ToString.Substring(16, tmpCntrl.Name.ToString.Length - 16)
                Dim tmpInt As Integer = 0
                Integer.TryParse(tmpStr, tmpInt)
                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                Dim relayNameString As String = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                ' Exit Try also skips the label refresh below, since nothing changed.
                If String.IsNullOrEmpty(relayNameString) Then Exit Try
                ' Numbers outside 1 to 16 store nothing, but the labels are still refreshed.
                Select Case tmpInt
                    Case 1
                        My.Settings.UserRelay1 = relayNameString
                    Case 2
                        My.Settings.UserRelay2 = relayNameString
                    Case 3
                        My.Settings.UserRelay3 = relayNameString
                    Case 4
                        My.Settings.UserRelay4 = relayNameString
                    Case 5
                        My.Settings.UserRelay5 = relayNameString
                    Case 6
                        My.Settings.UserRelay6 = relayNameString
                    Case 7
                        My.Settings.UserRelay7 = relayNameString
                    Case 8
                        My.Settings.UserRelay8 = relayNameString
                    Case 9
                        My.Settings.UserRelay9 = relayNameString
                    Case 10
                        My.Settings.UserRelay10 = relayNameString
                    Case 11
                        My.Settings.UserRelay11 = relayNameString
                    Case 12
                        My.Settings.UserRelay12 = relayNameString
                    Case 13
                        My.Settings.UserRelay13 = relayNameString
                    Case 14
                        My.Settings.UserRelay14 = relayNameString
                    Case 15
                        My.Settings.UserRelay15 = relayNameString
                    Case 16
                        My.Settings.UserRelay16 = relayNameString
                End Select
            End If
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If (False) Then
                Call MsgBox("UserOutputs_SetLabelNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Records which output was clicked and queues request type 17. No register is written here.
    ''' </summary>
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Try
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                Dim tmpStr As String = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                Dim tmpInt As Integer = 0
                Integer.TryParse(tmpStr, tmpInt)
                btnClckUserOutputsIdx = tmpInt
            End If
            RequestType = 17
            RequestPending = True
            FastRqstRspns = True
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("btnUserOutputClick() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub
    ''' <summary>
    ''' Writes the recorded output only while ConnectStatus is set. Otherwise the click has no
    ''' effect on the device.
    ''' </summary>
    Private Sub UploadUserOutputs()
        Try
            If ConnectStatus Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If
            Exit Sub
        Catch ex As Exception
            If (False) Then
                Call MsgBox("UploadUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies the first 3000 words of MBRdRegBuf into the memory object, so both arrays must hold
    ''' at least 3000 entries.
    ''' </summary>
    Public Sub MoveToMemoryObject(ByRef mObj As Device_Memory_Object)
        For mmryIdx As Integer = 0 To 2999
            mObj.FLASH_Memory_ArryUShort(mmryIdx) = MBRdRegBuf(mmryIdx)
        Next
    End Sub
    Public Sub UpdateBufferForOldFunctions(ByVal baseAddr As Integer, ByVal WordsCount As Integer, ByRef SourceBuffer() As UShort, ByRef DestBuffer() As UShort)
        Dim idx2 As Integer = 0
        ' The For range is inclusive, so WordsCount+1 words are copied. DestBuffer needs that many
        ' slots from index 0.
        For idx As Integer = baseAddr To (baseAddr + WordsCount)
            DestBuffer(idx2) = SourceBuffer(idx)
            idx2 += 1
        Next
    End Sub
    ''' <summary>
    ''' Same inclusive copy as above, but writing starts at DestBaseAddrOfset instead of 0.
    ''' </summary>
    Public Sub UpdateBufferFromOldFunctions(ByVal DestBaseAddrOfset As Integer, ByVal baseAddr As Integer, ByVal WordsCount As Integer, ByRef SourceBuffer() As UShort, ByRef DestBuffer() As UShort)
        Dim idx2 As Integer = DestBaseAddrOfset
        For idx As Integer = baseAddr To (baseAddr + WordsCount)
            DestBuffer(idx2) = SourceBuffer(idx)
            idx2 += 1
        Next
    End Sub
    ''' <summary>
    ''' Destination comes before source in this parameter list, the reverse of the two copies above.
    ''' The range is inclusive, and an out-of-range index ends the copy part way with no error
    ''' shown.
    ''' </summary>
    Public Sub UpdateModBusWriteRegisters(ByVal DestOfset As Integer, ByVal SourceOfset As Integer, ByVal WordsCount As Integer, ByRef DestBuffer() As UShort, ByRef SourceBuffer() As UShort)
        Try
            Dim idx2 As Integer = DestOfset
            For idx As Integer = SourceOfset To (SourceOfset + WordsCount)
                DestBuffer(idx2) = SourceBuffer(idx)
                idx2 += 1
            Next
        Catch ex As Exception
            If (False) Then
                Call MsgBox("UpdateModBusWriteRegisters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Creates a new logo form on each click and shows it modally, so the main form waits until it
    ''' closes.
    ''' </summary>
    Private Sub UploadLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLogoToolStripMenuItem.Click
        MBVariable.FrmLogo = New frmLogo()
        MBVariable.FrmLogo.ShowDialog()
    End Sub
    ''' <summary>
    ''' Asks for a new engine run-hours value. Only input that is numeric and passes IsUShort queues
    ''' request 18. No CounterSetAddr is set for this request.
    ''' </summary>
    Private Sub btn_EngineRunHours_write_Click(sender As Object, e As EventArgs) Handles btn_EngineRunHours_write.Click
        Try
            Dim inputStr As String, cntrsSetValue As UInt32 = 0
            inputStr = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus")

            If IsNumeric(inputStr) Then
                If inputStr.IsUShort Then
                    UInt32.TryParse(inputStr, cntrsSetValue)
                    CounterSetVal = cntrsSetValue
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
    ''' Reports success or failure of WriteEngineRunHoursUint32 in a message box. Exceptions are
    ''' swallowed with no message.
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
    ''' This button and the counter buttons below all queue request 13 and differ only in
    ''' CounterSetAddr (8211 to 8215) and the prompt. Input must be numeric and pass IsUint32, or a
    ''' message is shown and nothing is queued.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKWh_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim inputStr As String, cntrsSetValue As UInt32 = 0
            inputStr = InputBox(languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus")

            If IsNumeric(inputStr) Then
                If inputStr.IsUint32 Then
                    UInt32.TryParse(inputStr, cntrsSetValue)
                    CounterSetVal = cntrsSetValue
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
    Private Sub Btn_SetMainsTotalKVArhInd_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Try
            Dim inputStr As String, cntrsSetValue As UInt32 = 0
            inputStr = InputBox(languageDict("SetMainsTotalKVArh(Ind)") & " :", "Rainbow Plus")

            If IsNumeric(inputStr) Then
                If inputStr.IsUint32 Then
                    UInt32.TryParse(inputStr, cntrsSetValue)
                    CounterSetVal = cntrsSetValue
                    ' Same flow as the mains kWh button, for register 8212.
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
    Private Sub Btn_SetMainsTotalKVArhCap_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Try
            Dim inputStr As String, cntrsSetValue As UInt32 = 0
            inputStr = InputBox(languageDict("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus")

            If IsNumeric(inputStr) Then
                If inputStr.IsUint32 Then
                    UInt32.TryParse(inputStr, cntrsSetValue)
                    CounterSetVal = cntrsSetValue
                    ' Same flow, for register 8213.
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
    Private Sub Btn_SetExportedKWh_Click(sender As Object, e As EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim inputStr As String, cntrsSetValue As UInt32 = 0
            inputStr = InputBox(languageDict("SetExportedKWh") & " :", "Rainbow Plus")

            If IsNumeric(inputStr) Then
                If inputStr.IsUint32 Then
                    UInt32.TryParse(inputStr, cntrsSetValue)
                    CounterSetVal = cntrsSetValue
                    ' Same flow, for register 8214.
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
    Private Sub Btn_SetFuelCounter_Click(sender As Object, e As EventArgs) Handles Btn_SetFuelCounter.Click
        Try
            Dim inputStr As String, cntrsSetValue As UInt32 = 0
            inputStr = InputBox(languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus")

            If IsNumeric(inputStr) Then
                If inputStr.IsUint32 Then
                    UInt32.TryParse(inputStr, cntrsSetValue)
                    CounterSetVal = cntrsSetValue
                    ' Same flow, for register 8215.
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
End Class
End Namespace
