' Reads the device's last ten event records, shows and toggles sixteen user outputs, and lets
' counter values be preset, all through register access in MBVariable. Every access follows one
' pattern: SetMBVars sets an address, a count and a third argument, then Glb_ReadHoldingRegister
' or Glb_WriteSingleRegister runs. Success is a return of 1, and a read fills MBRdRegBuf. Reading
' events first writes a page number with SelectEvntPage, pauses, then reads a window based at
' register 3072. The user output and counter buttons do not write themselves: they store a value
' in a form field, set RequestType and RequestPending and turn on MBVariable.FastRqstRspns.
' GlobalUserOutputState, filled by UserOutputs_ReadFromDevice, is the state SetUserOutputs
' consults.
Namespace D9001D

Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 1-based output number taken from the name suffix of the last clicked Btn_UserOutputs_
    ''' button; UploadUserOutputs passes it to SetUserOutputs.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer

    ''' <summary>
    ''' Event index read from register 11169 by GetLastTenEvent; 0 means no events, and nonzero
    ''' values count from 1 across pages of 64 events.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Receives event words from GetLastTenEvent, with event slots 32 words apart; it must be
    ''' allocated before the call, since the method only writes into it.
    ''' </summary>
    Public EvntReadBuf() As UInt16
    ''' <summary>
    ''' Number of events GetLastTenEvent placed in EvntReadBuf; reset to 0 only when a nonzero event
    ''' index is read.
    ''' </summary>
    Public RdEvntNum As UInt16
    ''' <summary>
    ''' Set together with RequestType and MBVariable.FastRqstRspns by the click handlers; the user
    ''' output exception paths clear it again.
    ''' </summary>
    Public RequestPending As Boolean
    ''' <summary>
    ''' 17 is set for a user output toggle, 13 for a counter preset.
    ''' </summary>
    Public RequestType As Integer
    ''' <summary>
    ''' Target register of a queued counter preset, paired with CounterSetVal; each counter handler
    ''' overwrites both, so they hold one preset at a time.
    ''' </summary>
    Private CounterSetAddr As UInt16
    Private CounterSetVal As UInt32
    ''' <summary>
    ''' Bit n-1 mirrors user output n as last read from the device.
    ''' </summary>
    Public GlobalUserOutputState As UInt16
    Public Function GetLastTenEvent() As Byte

        Dim Temp As Byte = Nothing
        Try

            Dim ret As Byte

            Dim lgBufNumIdx As Byte
            Dim lgBufNumIdxOfset As UInt16

            Dim Start_RegAdd As UInt16
            Dim EventOf_Page As UInt16
            Dim NumOfRegisters As Byte
            Dim PageNum As Byte
            Dim ix As Integer
            Dim BufOfset As Integer

            ret = 0

            ' Read Last Event index
            MBVariable.SetMBVars(11169, 1, 1)
            ' A result of 1 means success; any other value is returned unchanged to the caller.
            ret = MBVariable.Glb_ReadHoldingRegister()

            If ret = 1 Then ' Read success

                LastEventIx = MBVariable.MBRdRegBuf(0)

                ' With an index of 0 the method returns the successful read status and leaves
                ' RdEvntNum and EvntReadBuf as they were.
                If LastEventIx > 0 Then


                    Dim TenVal As Integer = 10

                    lgBufNumIdx = 0
                    lgBufNumIdxOfset = 0

                    EventOf_Page = 0
                    Start_RegAdd = 0
                    NumOfRegisters = 0
                    PageNum = 0

                    RdEvntNum = 0

                    ' Splits the 1-based index into page and slot within a 64-event page, e.g.
                    ' index 67 gives page 1, slot 2. lgBufNumIdx is a Byte, so an index above
                    ' 16384 overflows, the catch runs and 0 is returned.
                    lgBufNumIdx = (LastEventIx - 1) \ 64
                    lgBufNumIdxOfset = (LastEventIx - 1) Mod 64

                    ' Bit &H2 of Temp marks that an earlier page exists.
                    If lgBufNumIdx > 0 Then
                        Temp = Temp Or &H2
                    Else
                        Temp = Temp And Not &H2
                    End If

                    ' Bit &H1 marks that the current page alone holds at least ten events, so no
                    ' earlier page is needed.
                    If lgBufNumIdxOfset + 1 >= TenVal Then
                        Temp = Temp Or &H1
                    Else
                        Temp = Temp And Not &H1
                    End If

                    ' 0 is page 0 with fewer than ten events; 2 is a later page with fewer than
                    ' ten, so the previous page's tail is read too; 1 or 3 read ten events from
                    ' the current page.
                    Select Case Temp

                        Case 0 'read from one page

                            ret = SelectEvntPage(lgBufNumIdx)
                            If ret = 1 Then

                                ' Each branch pauses between the page select write and the window
                                ' read.
                                Delay100ms(2)

                                ' Reads slot 0 through the last slot from base 3072, with PageNum
                                ' carrying the event count; e.g. index 5 reads 5 events and
                                ' RdEvntNum becomes 5.
                                Start_RegAdd = 3072
                                NumOfRegisters = 32
                                PageNum = lgBufNumIdxOfset + 1
                                MBVariable.SetMBVars(Start_RegAdd, NumOfRegisters, PageNum)
                                ret = MBVariable.Glb_ReadHoldingRegister()

                                If ret = 1 Then

                                    For ix = 0 To MBVariable.MBRdRegBufIx - 1
                                        EvntReadBuf(ix) = MBVariable.MBRdRegBuf(ix)
                                    Next

                                    RdEvntNum = PageNum

                                Else
                                    Return ret
                                End If

                            Else
                                Return ret
                            End If

                        Case 2 'read from ->first and second page

                            ' The older events come from the previous page and fill the start of
                            ' EvntReadBuf.
                            ret = SelectEvntPage(lgBufNumIdx - 1) 'read from  second page

                            If ret = 1 Then

                                Delay100ms(2)

                                ' First needed slot on the previous page: for index 67 (slot 2) it
                                ' is 64 - (10 - 3) = 57, start 3072 + 32 * 57 = 4896, and PageNum
                                ' becomes 7 events.
                                EventOf_Page = (64 - (TenVal - (lgBufNumIdxOfset + 1)))
                                Start_RegAdd = 3072 + (32 * EventOf_Page) 'get start address
                                NumOfRegisters = 32



                                PageNum = TenVal - lgBufNumIdxOfset - 1

                                MBVariable.SetMBVars(Start_RegAdd, NumOfRegisters, PageNum)
                                ret = MBVariable.Glb_ReadHoldingRegister()

                                If ret = 1 Then

                                    For ix = 0 To MBVariable.MBRdRegBufIx - 1
                                        EvntReadBuf(ix) = MBVariable.MBRdRegBuf(ix)
                                    Next

                                    RdEvntNum = PageNum

                                Else
                                    Return ret
                                End If

                                'Second Read
                                ret = SelectEvntPage(lgBufNumIdx) 'read from first page

                                If ret = 1 Then

                                    Delay100ms(2)

                                    Start_RegAdd = 3072
                                    NumOfRegisters = 32
                                    PageNum = lgBufNumIdxOfset + 1
                                    MBVariable.SetMBVars(Start_RegAdd, NumOfRegisters, PageNum)
                                    ret = MBVariable.Glb_ReadHoldingRegister()

                                    If ret = 1 Then

                                        ' Skips the words already filled from the previous page: 7
                                        ' older events give 224, and RdEvntNum ends at 7 + 3 = 10.
                                        BufOfset = (TenVal - lgBufNumIdxOfset - 1) * 32

                                        For ix = 0 To MBVariable.MBRdRegBufIx - 1
                                            EvntReadBuf(ix + BufOfset) = MBVariable.MBRdRegBuf(ix)
                                        Next

                                        RdEvntNum = RdEvntNum + PageNum

                                    Else
                                        Return ret
                                    End If

                                Else
                                    Return ret
                                End If

                            Else
                                Return ret
                            End If


                        ' Ten events ending at the last slot, all on the current page.
                        Case 1, 3
                            ret = SelectEvntPage(lgBufNumIdx)

                            If ret = 1 Then

                                Delay100ms(2)

                                ' For index 20 (page 0, slot 19) this gives slot 10, start 3072 +
                                ' 320 = 3392, reading slots 10 to 19.
                                EventOf_Page = (lgBufNumIdxOfset - TenVal + 1)
                                Start_RegAdd = 3072 + (32 * EventOf_Page) 'get start address
                                NumOfRegisters = 32
                                PageNum = TenVal

                                MBVariable.SetMBVars(Start_RegAdd, NumOfRegisters, PageNum)
                                ret = MBVariable.Glb_ReadHoldingRegister()

                                If ret = 1 Then

                                    For ix = 0 To MBVariable.MBRdRegBufIx - 1
                                        EvntReadBuf(ix) = MBVariable.MBRdRegBuf(ix)
                                    Next

                                    RdEvntNum = PageNum

                                Else
                                    Return ret
                                End If

                            Else
                                Return ret
                            End If
                    End Select
                Else
                    Return ret
                End If

                ' Returns the status of the last register access, 1 after a complete read.
                Return ret

            Else
                Return ret
            End If

        Catch ex As Exception
            ' Any exception, such as EvntReadBuf being too small or the Byte overflow above,
            ' reports failure as 0.
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Writes the page number to register 8199 so the next event window read comes from that page;
    ''' returns the write status, or 0 on exception.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte

        Try

            Dim ret As Byte = 0

            ' Set the event page to be read : read register is offset from event write register
            MBVariable.SetMBVars(8199, 1, 1)
            MBVariable.MBRegisterDataVar = PageNum
            ret = MBVariable.Glb_WriteSingleRegister()

            Return ret

        Catch ex As Exception
            Return 0
        End Try

    End Function
    Private Sub Btn_UserOutputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_10.Click, Btn_UserOutputs_11.Click, Btn_UserOutputs_12.Click, Btn_UserOutputs_13.Click, Btn_UserOutputs_14.Click, Btn_UserOutputs_15.Click, Btn_UserOutputs_16.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_3.Click, Btn_UserOutputs_4.Click, Btn_UserOutputs_5.Click, Btn_UserOutputs_6.Click, Btn_UserOutputs_7.Click, Btn_UserOutputs_8.Click, Btn_UserOutputs_9.Click
        Try
            ' The sender is one of the sixteen output buttons, whose name suffix gives the output
            ' number.
            btnUserOutputClick(CType(sender, Button))

        Catch ex As Exception
            ' Clears the flags so a failed click leaves no request queued.
            RequestPending = False
            MBVariable.FastRqstRspns = False
        End Try
    End Sub
    Public Sub SetUserOutputs(ByVal index As Integer)
        Try

            'read state of applicable bit 
            Dim BitState As Integer
            Dim ret As Integer
            Dim SetVoltageScaleState As UInt16

            ' Masks this output's bit; index 1 tests bit 0.
            BitState = GlobalUserOutputState And (1 << (index - 1))

            ' Command word: the low bits carry the output number and bit 15 is set when the output
            ' is currently on. E.g. index 3 with state &H0004 writes &H8003; with state 0 it
            ' writes 3.
            SetVoltageScaleState = Convert.ToUInt16(index)

            'set state according to current state
            If BitState > 0 Then
                SetVoltageScaleState = SetVoltageScaleState Or &H8000
            Else
                SetVoltageScaleState = SetVoltageScaleState Or &H0
            End If

            ret = 0

            MBVariable.MBRegisterDataVar = SetVoltageScaleState

            ' Register 8201 receives the command; exceptions are swallowed, so a failed write is
            ' not reported.
            MBVariable.SetMBVars(8201, 1, 1)
            ret = MBVariable.Glb_WriteSingleRegister()

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A single click on any label reloads all sixteen names from the settings.
    ''' </summary>
    Public Sub Update_UserOutputsNames(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_10.Click, lbl_UserOutputs_11.Click, lbl_UserOutputs_12.Click, lbl_UserOutputs_13.Click, lbl_UserOutputs_14.Click, lbl_UserOutputs_15.Click, lbl_UserOutputs_16.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click, lbl_UserOutputs_4.Click, lbl_UserOutputs_5.Click, lbl_UserOutputs_6.Click, lbl_UserOutputs_7.Click, lbl_UserOutputs_8.Click, lbl_UserOutputs_9.Click
        Try
            UserOutputsLabel_updateNames()

        Catch ex As Exception
        End Try
    End Sub
    Public Sub UserOutputsLabel_updateNames()

        ' Label n shows setting UserRelayn, the same pairing UserOutputs_SetLabelNames uses when
        ' storing names.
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

        Dim Results As Short
        Dim brshName As UInt16
        Dim ix As Integer

        Try

            ' One status register; bit ix holds the state of output ix+1.
            MBVariable.SetMBVars(ECM_USER_OUTPUTS_STS_REG_ADDR, 1, 1)
            Results = MBVariable.Glb_ReadHoldingRegister()
            If Results = 1 Then
                brshName = MBVariable.MBRdRegBuf(0)

                ' Stored before the LEDs are updated, so SetUserOutputs works from this reading.
                GlobalUserOutputState = MBVariable.MBRdRegBuf(0)

                ' E.g. a value of &H0005 lights outputs 1 and 3 and darkens the other fourteen;
                ' shift binds tighter than And, so each test is (value >> ix) And 1.
                For ix = 0 To 15

                    If (brshName >> ix And &H1) > 0 Then
                        SelectUserOutputsControls(PAGE1_PCTR_BX_USER_OUTPUTS_BASE_STR, ix + 1, 1)
                    Else
                        SelectUserOutputsControls(PAGE1_PCTR_BX_USER_OUTPUTS_BASE_STR, ix + 1, 0)
                    End If

                Next
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Looks in TblLayout_UserOutputs for the control named exactly type followed by index and sets
    ''' its LED image; nothing changes when no name matches.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        For Each c As Control In TblLayout_UserOutputs.Controls
            'Skip the control if its name does not contain the type.
            If Not c.Name.ToString.Contains(type) Then Continue For

            'Otherwise, skip if this is not the control we're looking for.
            If type & index.ToString <> c.Name.ToString Then Continue For

            Set_UserOutputsState(state, c)
            ' Only the first matching control is updated.
            Exit For
        Next
    End Sub

    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try
            ' Any positive state shows the lit LED; zero or negative shows the dark one.
            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub UserOutputs_SetLabelNames(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_10.MouseDoubleClick, lbl_UserOutputs_11.MouseDoubleClick, lbl_UserOutputs_12.MouseDoubleClick, lbl_UserOutputs_13.MouseDoubleClick, lbl_UserOutputs_14.MouseDoubleClick, lbl_UserOutputs_15.MouseDoubleClick, lbl_UserOutputs_16.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick, lbl_UserOutputs_5.MouseDoubleClick, lbl_UserOutputs_6.MouseDoubleClick, lbl_UserOutputs_7.MouseDoubleClick, lbl_UserOutputs_8.MouseDoubleClick, lbl_UserOutputs_9.MouseDoubleClick
        Try
            Dim cntrl As Control
            Dim strValue As String
            Dim newName As String
            Dim intVal As Integer

            cntrl = CType(sender, Control)

            ' Names start with the 16-character prefix lbl_UserOutputs_, so the rest is the output
            ' number; a suffix that does not parse leaves 0, which matches no case below.
            If cntrl.Name.Length > 16 Then

                strValue = cntrl.Name.ToString.Substring(16, cntrl.Name.ToString.Length - 16)
                intVal = 0
                Integer.TryParse(strValue, intVal)

                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                newName = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                ' Exit Try also skips the label refresh.
                If String.IsNullOrEmpty(newName) Then Exit Try

                Select Case intVal
                    Case 1 : My.Settings.UserRelay1 = newName
                    Case 2 : My.Settings.UserRelay2 = newName
                    Case 3 : My.Settings.UserRelay3 = newName
                    Case 4 : My.Settings.UserRelay4 = newName
                    Case 5 : My.Settings.UserRelay5 = newName
                    Case 6 : My.Settings.UserRelay6 = newName
                    Case 7 : My.Settings.UserRelay7 = newName
                    Case 8 : My.Settings.UserRelay8 = newName
                    Case 9 : My.Settings.UserRelay9 = newName
                    Case 10 : My.Settings.UserRelay10 = newName
                    Case 11 : My.Settings.UserRelay11 = newName
                    Case 12 : My.Settings.UserRelay12 = newName
                    Case 13 : My.Settings.UserRelay13 = newName
                    Case 14 : My.Settings.UserRelay14 = newName
                    Case 15 : My.Settings.UserRelay15 = newName
                    Case 16 : My.Settings.UserRelay16 = newName

                End Select
            End If

            ' Refreshes so an edited name shows at once.
            UserOutputsLabel_updateNames()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)

        Try
            ' A button named Btn_UserOutputs_n gives n; a name of 16 characters or fewer keeps the
            ' previously stored index.
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                Dim strValue As String
                Dim intVal As Integer
                strValue = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                intVal = 0
                Integer.TryParse(strValue, intVal)
                btnClckUserOutputsIdx = intVal
            End If

            ' Queues the toggle instead of writing here; UploadUserOutputs writes for the stored
            ' index.
            RequestType = 17
            RequestPending = True
            MBVariable.FastRqstRspns = True

        Catch ex As Exception
            RequestPending = False
            MBVariable.FastRqstRspns = False
        End Try
    End Sub
    Private Sub UploadUserOutputs()
        Try
            ' Nothing is sent while disconnected, and btnClckUserOutputsIdx stays as it was.
            If MBVariable.ConnectStatus Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub MoveToMemoryObject(ByRef mObj As Device_Memory_Object)
        ' Copies exactly 3000 words; both MBRdRegBuf and the memory object's array must hold that
        ' many, or the exception escapes, as there is no handler here.
        For i As Integer = 0 To 2999
            mObj.FLASH_Memory_ArryUShort(i) = MBVariable.MBRdRegBuf(i)
        Next
    End Sub
    Public Sub UpdateBufferForOldFunctions(ByVal baseAddr As Integer, ByVal WordsCount As Integer, ByRef SourceBuffer() As UInt16, ByRef DestBuffer() As UInt16)
        Dim ix As Integer
        Dim endAddr As Integer
        Dim jx As Integer

        ix = 0
        ' The loop end is inclusive, so WordsCount + 1 words move: baseAddr 10 with WordsCount 4
        ' copies source 10..14 into destination 0..4; out-of-range indexes throw to the caller.
        endAddr = baseAddr + WordsCount
        For jx = baseAddr To endAddr
            DestBuffer(ix) = SourceBuffer(jx)
            ix += 1
        Next
    End Sub
    Public Sub UpdateBufferFromOldFunctions(ByVal DestBaseAddrOfset As Integer, ByVal baseAddr As Integer, ByVal WordsCount As Integer, ByRef SourceBuffer() As UInt16, ByRef DestBuffer() As UInt16)
        Dim ix As Integer
        Dim endAddr As Integer
        Dim jx As Integer

        ' Same inclusive copy as above, but written from DestBaseAddrOfset onward in the
        ' destination.
        ix = DestBaseAddrOfset
        endAddr = baseAddr + WordsCount
        For jx = baseAddr To endAddr
            DestBuffer(ix) = SourceBuffer(jx)
            ix += 1
        Next
    End Sub
    Public Sub UpdateModBusWriteRegisters(ByVal DestOfset As Integer, ByVal SourceOfset As Integer, ByVal WordsCount As Integer, ByRef DestBuffer() As UInt16, ByRef SourceBuffer() As UInt16)
        Try
            Dim ix As Integer
            Dim endAddr As Integer
            Dim jx As Integer

            ' Same inclusive copy of WordsCount + 1 words; an exception stops it silently, keeping
            ' the words copied so far in DestBuffer.
            ix = DestOfset
            endAddr = SourceOfset + WordsCount
            For jx = SourceOfset To endAddr
                DestBuffer(ix) = SourceBuffer(jx)
                ix += 1
            Next

        Catch ex As Exception
        End Try
    End Sub

    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click
        ' The new dialog is kept in MBVariable.FrmLogo and shown modally, so this handler returns
        ' only after it closes.
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.ShowDialog()
    End Sub


    Private Sub btn_EngineRunHours_write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        Try
            Dim strVal As String
            Dim intVal As UInt32

            intVal = 0

            ' Unlike the counter handlers below, this one writes at once through
            ' WriteEngineRunHoursUint32 and reports the result itself.
            strVal = InputBox(languageDict("SetEngineRunHours") + " :", "Rainbow Plus")

            ' Non-numeric input gets one message and numeric input failing IsUint32 another; only
            ' input passing both is parsed and written.
            If IsNumeric(strVal) Then

                If IsUint32(strVal) Then

                    UInt32.TryParse(strVal, intVal)

                    If WriteEngineRunHoursUint32(intVal) Then
                        MsgBox(languageDict("CntrsSetClearMsg1"))
                    Else
                        MsgBox(languageDict("CntrsSetClearMsg2"))
                    End If
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try

    End Sub


    Private Sub Btn_SetMainsTotalKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim strVal As String
            Dim intVal As UInt32

            intVal = 0

            strVal = InputBox(languageDict("SetMainsTotalKWh") + " :", "Rainbow Plus")

            If IsNumeric(strVal) Then

                If IsUint32(strVal) Then

                    ' The value and register 8211 go into the shared fields and are left for
                    ' request type 13; no message confirms the write here.
                    UInt32.TryParse(strVal, intVal)
                    'Writing Counter Value
                    CounterSetVal = intVal
                    CounterSetAddr = 8211

                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_SetMainsTotalKVArhInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Try
            Dim strVal As String
            Dim intVal As UInt32

            intVal = 0

            strVal = InputBox(languageDict("SetMainsTotalKVArh(Ind)") + " :", "Rainbow Plus")

            If IsNumeric(strVal) Then

                If IsUint32(strVal) Then

                    UInt32.TryParse(strVal, intVal)

                    'Writing Counter Value
                    CounterSetVal = intVal
                    ' Same queued preset as above, targeting register 8212.
                    CounterSetAddr = 8212

                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_SetMainsTotalKVArhCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Try
            Dim strVal As String
            Dim intVal As UInt32

            intVal = 0

            strVal = InputBox(languageDict("SetMainsTotalKVArh(Cap)") + " :", "Rainbow Plus")

            If IsNumeric(strVal) Then
                If IsUint32(strVal) Then

                    UInt32.TryParse(strVal, intVal)

                    CounterSetVal = intVal
                    ' Register 8213; each click overwrites both shared fields, whatever is still
                    ' pending.
                    CounterSetAddr = 8213
                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_SetExportedKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim strVal As String
            Dim intVal As UInt32

            intVal = 0

            strVal = InputBox(languageDict("SetExportedKWh") + " :", "Rainbow Plus")

            If IsNumeric(strVal) Then
                If IsUint32(strVal) Then

                    UInt32.TryParse(strVal, intVal)

                    CounterSetVal = intVal
                    ' Register 8214, queued the same way as the other counter presets.
                    CounterSetAddr = 8214
                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_SetFuelCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelCounter.Click
        Try
            Dim strVal As String
            Dim intVal As UInt32

            intVal = 0

            strVal = InputBox(languageDict("SetFuelFillingCnt") + " :", "Rainbow Plus")

            If IsNumeric(strVal) Then
                If IsUint32(strVal) Then

                    UInt32.TryParse(strVal, intVal)

                    CounterSetVal = intVal
                    ' Register 8215; the fuel consumption handler below uses 8217.
                    CounterSetAddr = 8215
                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_SetFuelConsumption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelConsumption.Click
        Try
            Dim strVal As String
            Dim intVal As UInt32

            intVal = 0

            strVal = InputBox(languageDict("SetFuelConsumptionCnt") + " :", "Rainbow Plus")

            If IsNumeric(strVal) Then
                If IsUint32(strVal) Then

                    UInt32.TryParse(strVal, intVal)

                    CounterSetVal = intVal
                    CounterSetAddr = 8217
                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    ' Same checks as the other handlers, but errors are shown in a titled box with
                    ' an error icon.
                    MessageBox.Show(languageDict("CntrsSetClearMsg3"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(languageDict("CntrsSetClearMsg4"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
