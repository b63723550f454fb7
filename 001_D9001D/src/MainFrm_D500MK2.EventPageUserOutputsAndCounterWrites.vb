' Talks to a connected device through register reads and writes (SetMBVars, then
' Glb_ReadHoldingRegister or Glb_WriteSingleRegister) for three jobs: fetching the latest ten
' event records, driving sixteen user outputs, and setting energy and fuel counters.
' GetLastTenEvent uses SelectEvntPage to switch event pages before each read and fills EvntReadBuf
' and RdEvntNum. The output and counter buttons do not write at once; they store an index, address
' or value in fields, set RequestType and RequestPending, and leave the transfer to later code.
' UserOutputs_ReadFromDevice keeps GlobalUserOutputState current, and SetUserOutputs reads it to
' build its command word.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO.Ports
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Math
Imports System.Runtime.InteropServices

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Output number from 1 to 16, taken from the last clicked button's name; UploadUserOutputs
    ''' passes it to SetUserOutputs once the queued request is handled.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer

    ''' <summary>
    ''' Value of register 11169 as last read by GetLastTenEvent; values from 1 up are treated as a
    ''' running event count spread over 64-event pages.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Receives event words copied by GetLastTenEvent at 32 words per event. It is not allocated
    ''' here and needs room for ten events, 320 entries.
    ''' </summary>
    Public EvntReadBuf() As UInt16
    ''' <summary>
    ''' How many events GetLastTenEvent put into EvntReadBuf; when two pages are read it is the sum
    ''' of both reads.
    ''' </summary>
    Public RdEvntNum As UInt16
    ''' <summary>
    ''' Set together with RequestType and FastRqstRspns by the button handlers to queue work;
    ''' cleared by the handlers' catch blocks so that no half-set request stays pending.
    ''' </summary>
    Public RequestPending As Boolean
    Public RequestType As Integer

    ''' <summary>
    ''' Counter address chosen by the counter buttons, kept with CounterSetVal for a request of type
    ''' 13. A second click before the request runs overwrites both.
    ''' </summary>
    Private CounterSetAddr As UInt16
    ''' <summary>
    ''' Value for the counter at CounterSetAddr. The handlers declare a local of the same name, so
    ''' they must write this field through Me.
    ''' </summary>
    Private CounterSetVal As UInt32

    ''' <summary>
    ''' Last bit mask read from register &amp;H2188, where bit n is output n+1. SetUserOutputs reads
    ''' it, so a failed device read leaves the older mask in use.
    ''' </summary>
    Public GlobalUserOutputState As UInt16

#Region "User Relay"

    ''' <summary>
    ''' Returns the status of the last register call (1 on success) or 0 on an exception; on success
    ''' EvntReadBuf holds up to ten events, oldest first, and RdEvntNum holds their count.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte
        Dim CallStatus As Byte
        Dim RvcEtxOK As Byte
        Dim EvntPageNum As Byte
        Dim EvntPageStrtIx As UInt16
        Dim EvntReadAdr As UInt16
        Dim EvntReadAdrErr As UInt16
        Dim EvntReadWrdCnt As Byte
        Dim EvntReadNumber As Byte

        Dim TenEvntIx As Integer
        Dim TenEvntPrginx As Byte
        Dim ReadCounter As Integer
        Dim BufIx As Integer

        Try
            RvcEtxOK = 0

            ' Reads one word at register 11169 to find how many events exist before any page is
            ' chosen.
            SetMBVars(11169, 1, 1)
            RvcEtxOK = Glb_ReadHoldingRegister()

            If RvcEtxOK = 1 Then
                LastEventIx = MBRdRegBuf(0)
            Else
                Return RvcEtxOK
            End If

            ' With a count of 0 no page is read and the successful status of the count read is
            ' returned.
            If LastEventIx > 0 Then
                TenEvntIx = 10
                EvntPageNum = 0
                EvntPageStrtIx = 0
                EvntReadAdrErr = 0
                EvntReadAdr = 0
                EvntReadWrdCnt = 0
                EvntReadNumber = 0

                ' Each page holds 64 events. Example: LastEventIx 68 gives page 1 and start index
                ' 3, so the newest event is the fourth on page 1.
                EvntPageNum = (LastEventIx - 1) \ 64
                EvntPageStrtIx = (LastEventIx - 1) Mod 64
                RdEvntNum = 0

                ' TenEvntPrginx starts at 0. Bit &H2 marks that an older page exists and bit &H1
                ' marks that the current page alone holds ten events; together they pick one of
                ' the read plans below.
                If EvntPageNum > 0 Then
                    TenEvntPrginx = TenEvntPrginx Or &H2
                Else
                    TenEvntPrginx = TenEvntPrginx And &HFD
                End If

                If EvntPageStrtIx + 1 >= TenEvntIx Then
                    TenEvntPrginx = TenEvntPrginx Or &H1
                Else
                    TenEvntPrginx = TenEvntPrginx And &HFE
                End If

                Select Case TenEvntPrginx
                    'Only one event page needs to be read
                    Case 0
                        ' Select read page
                        RvcEtxOK = SelectEvntPage(EvntPageNum)
                        If RvcEtxOK = 1 Then
                            ' Each page select is followed by Delay100ms(2) before the page is
                            ' read.
                            Delay100ms(2)

                            ' Event k of the selected page starts at 3072 + 32 * k. Case 0 reads
                            ' from event 0 up to the newest; LastEventIx 5 gives five events.
                            EvntReadAdr = 3072
                            EvntReadWrdCnt = 32
                            EvntReadNumber = EvntPageStrtIx + 1
                            SetMBVars(EvntReadAdr, EvntReadWrdCnt, EvntReadNumber)
                            RvcEtxOK = Glb_ReadHoldingRegister()
                            If RvcEtxOK = 1 Then
                                ' Copies as many words as MBRdRegBufIx reports for the read just
                                ' done.
                                For ReadCounter = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(ReadCounter) = MBRdRegBuf(ReadCounter)
                                Next
                                RdEvntNum = EvntReadNumber
                            Else
                                CallStatus = RvcEtxOK
                                Return CallStatus
                            End If
                        Else
                            CallStatus = RvcEtxOK
                            Return CallStatus
                        End If

                    ' The newest page holds fewer than ten events, so the remaining events come
                    ' from the end of the previous page, which is read first to keep the buffer
                    ' oldest first.
                    Case 2
                        ' Select read page older
                        RvcEtxOK = SelectEvntPage(EvntPageNum - 1)
                        If RvcEtxOK = 1 Then
                            Delay100ms(2)

                            ' read old page
                            EvntReadAdrErr = 64 - (TenEvntIx - (EvntPageStrtIx + 1))
                            EvntReadAdr = 3072 + 32 * EvntReadAdrErr
                            EvntReadWrdCnt = 32
                            EvntReadNumber = TenEvntIx - EvntPageStrtIx - 1
                            SetMBVars(EvntReadAdr, EvntReadWrdCnt, EvntReadNumber)
                            RvcEtxOK = Glb_ReadHoldingRegister()
                            If RvcEtxOK = 1 Then
                                For ReadCounter = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(ReadCounter) = MBRdRegBuf(ReadCounter)
                                Next
                                RdEvntNum = EvntReadNumber
                            Else
                                CallStatus = RvcEtxOK
                                Return CallStatus
                            End If

                            ' Select read page -> new one
                            RvcEtxOK = SelectEvntPage(EvntPageNum)
                            If RvcEtxOK = 1 Then
                                Delay100ms(2)

                                ' read new page
                                EvntReadAdr = 3072
                                EvntReadWrdCnt = 32
                                EvntReadNumber = EvntPageStrtIx + 1
                                SetMBVars(EvntReadAdr, EvntReadWrdCnt, EvntReadNumber)
                                RvcEtxOK = Glb_ReadHoldingRegister()
                                If RvcEtxOK = 1 Then
                                    ' The newer page's events go after the older ones. In the same
                                    ' example the six older events fill words 0 to 191, so four
                                    ' new events start at word 192 and RdEvntNum ends at 10.
                                    BufIx = (TenEvntIx - EvntPageStrtIx - 1) * 32
                                    For ReadCounter = 0 To MBRdRegBufIx - 1
                                        EvntReadBuf(ReadCounter + BufIx) = MBRdRegBuf(ReadCounter)
                                    Next
                                    RdEvntNum = RdEvntNum + EvntReadNumber
                                Else
                                    CallStatus = RvcEtxOK
                                    Return CallStatus
                                End If
                            Else
                                CallStatus = RvcEtxOK
                                Return CallStatus
                            End If
                        Else
                            CallStatus = RvcEtxOK
                            Return CallStatus
                        End If

                    ' The current page holds at least ten events, so the ten newest are read from
                    ' it alone whether or not older pages exist.
                    Case 1, 3

                        ' Select read page
                        RvcEtxOK = SelectEvntPage(EvntPageNum)
                        If RvcEtxOK = 1 Then
                            Delay100ms(2)

                            ' Start index of the ten newest events. For LastEventIx 25: page 0,
                            ' start index 24, first event 15, address 3072 + 480 = 3552.
                            EvntReadAdrErr = EvntPageStrtIx - TenEvntIx + 1
                            EvntReadAdr = 3072 + 32 * EvntReadAdrErr
                            EvntReadWrdCnt = 32
                            EvntReadNumber = TenEvntIx
                            SetMBVars(EvntReadAdr, EvntReadWrdCnt, EvntReadNumber)
                            RvcEtxOK = Glb_ReadHoldingRegister()
                            If RvcEtxOK = 1 Then
                                For ReadCounter = 0 To MBRdRegBufIx - 1
                                    EvntReadBuf(ReadCounter) = MBRdRegBuf(ReadCounter)
                                Next
                                RdEvntNum = EvntReadNumber
                            Else
                                CallStatus = RvcEtxOK
                                Return CallStatus
                            End If
                        Else
                            CallStatus = RvcEtxOK
                            Return CallStatus
                        End If
                End Select
            Else
                CallStatus = RvcEtxOK
                Return CallStatus
            End If
            CallStatus = RvcEtxOK

        Catch ex As Exception
            If False Then
                MsgBox("GetLastTenEvent() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            CallStatus = 0
        End Try
        Return CallStatus
    End Function
    ''' <summary>
    ''' Writes the page number into register &amp;H2007. It returns the write's status, or 0 on an
    ''' exception.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Dim CallStatus As Byte
        Dim RvcEtxOK As Byte

        Try
            RvcEtxOK = 0

            SetMBVars(&H2007, 1, 1)
            MBRegisterDataVar = PageNum
            RvcEtxOK = Glb_WriteSingleRegister()

            CallStatus = RvcEtxOK

        Catch ex As Exception
            If False Then
                MsgBox("SelectEvntPage() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            CallStatus = 0
        End Try
        Return CallStatus
    End Function

    ''' <summary>
    ''' One handler serves all sixteen output buttons and passes the clicked button on, so the
    ''' number comes from the button's name and not from this list.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(sender As Object, e As EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_16.Click, Btn_UserOutputs_4.Click, Btn_UserOutputs_3.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_15.Click, Btn_UserOutputs_14.Click, Btn_UserOutputs_13.Click, Btn_UserOutputs_12.Click, Btn_UserOutputs_11.Click, Btn_UserOutputs_10.Click, Btn_UserOutputs_9.Click, Btn_UserOutputs_8.Click, Btn_UserOutputs_7.Click, Btn_UserOutputs_6.Click, Btn_UserOutputs_5.Click
        Try
            btnUserOutputClick(CType(sender, Button))

        Catch ex As Exception
            If False Then
                MessageBox.Show("Btn_UserOutputs_Click() --> " & vbCr & vbLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub
    ''' <summary>
    ''' Sends one word to register &amp;H2009: the output number in the low bits and, in bit 15,
    ''' that output's current bit in GlobalUserOutputState. Example: index 3 with state &amp;H0004
    ''' sends &amp;H8003; with the bit clear it sends &amp;H0003.
    ''' </summary>
    Public Sub SetUserOutputs(index As Integer)
        Dim RvcEtxOK As Integer
        Dim data As UInt16
        Dim dig As Integer
        Dim RetValue As Integer

        Try
            ' Index 1 tests bit 0, so index runs from 1 to 16. A value that Convert.ToUInt16
            ' cannot take throws, and the catch block drops the write.
            dig = GlobalUserOutputState And (1 << (index - 1))
            data = Convert.ToUInt16(index)
            If dig > 0 Then
                data = data Or 1 << 15
            Else
                data = data Or 0 << 15
            End If

            RvcEtxOK = 0
            MBRegisterDataVar = data
            SetMBVars(&H2009, 1, 1)
            RvcEtxOK = Glb_WriteSingleRegister()

            If RvcEtxOK = 1 Then
                RetValue = 0
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Clicking any output label reloads all sixteen names from the saved settings.
    ''' </summary>
    Public Sub Update_UserOutputsNames(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click, lbl_UserOutputs_4.Click, lbl_UserOutputs_5.Click, lbl_UserOutputs_6.Click, lbl_UserOutputs_7.Click, lbl_UserOutputs_8.Click, lbl_UserOutputs_9.Click, lbl_UserOutputs_10.Click, lbl_UserOutputs_11.Click, lbl_UserOutputs_12.Click, lbl_UserOutputs_13.Click, lbl_UserOutputs_14.Click, lbl_UserOutputs_15.Click, lbl_UserOutputs_16.Click
        Try
            UserOutputsLabel_updateNames()

        Catch ex As Exception
            If False Then
                MsgBox("Update_UserOutputsNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Label n always shows the saved setting UserRelayn, so names persist between runs through
    ''' My.Settings.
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
    ''' Reads the output mask at register &amp;H2188, stores it for SetUserOutputs, and sets each
    ''' LED image from its bit. Example: &amp;H0005 lights outputs 1 and 3 and turns off the other
    ''' fourteen.
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()
        Dim RvcEtxOK As Short                                    'Receive Etx Ok
        Dim RvcdData As UInt16
        Dim Counter As Integer

        Try
            SetMBVars(&H2188, 1, 1)
            RvcEtxOK = Glb_ReadHoldingRegister()

            ' Any positive status counts as success here. On failure both the mask and the images
            ' keep their old values.
            If RvcEtxOK > 0 Then
                RvcdData = MBRdRegBuf(0)
                GlobalUserOutputState = MBRdRegBuf(0)

                For Counter = 0 To 15
                    If (((RvcdData >> (Counter And &HF)) And ((&H1)))) > 0 Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", Counter + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", Counter + 1, 0)
                    End If

                Next
            End If

        Catch ex As Exception
            If False Then
                MsgBox("UserOutputs_ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Looks only at controls inside TblLayout_UserOutputs. If no control's name is exactly the
    ''' prefix followed by the index, nothing changes.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)

        For Each ctrl As Control In Me.TblLayout_UserOutputs.Controls

            If ctrl.Name.ToString.Contains(type) = True Then

                'Check if we have reach the next screen
                If type & index.ToString = ctrl.Name.ToString Then
                    Set_UserOutputsState(state, ctrl)
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any State above zero shows the lit image; zero or below shows the dark one.
    ''' </summary>
    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try
            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn

            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff

            End If

        Catch ex As Exception
            If False Then
                MsgBox("Set_UserOutputsState() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a label asks for a new name and saves it into the setting that matches the
    ''' label's number.
    ''' </summary>
    Private Sub UserOutputs_SetLabelNames(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick, lbl_UserOutputs_5.MouseDoubleClick, lbl_UserOutputs_6.MouseDoubleClick, lbl_UserOutputs_7.MouseDoubleClick, lbl_UserOutputs_8.MouseDoubleClick, lbl_UserOutputs_9.MouseDoubleClick, lbl_UserOutputs_10.MouseDoubleClick, lbl_UserOutputs_11.MouseDoubleClick, lbl_UserOutputs_12.MouseDoubleClick, lbl_UserOutputs_13.MouseDoubleClick, lbl_UserOutputs_14.MouseDoubleClick, lbl_UserOutputs_15.MouseDoubleClick, lbl_UserOutputs_16.MouseDoubleClick
        Dim ctrl As Control
        Dim SelUserOutputNum As String
        Dim UserOutputChn As Integer
        Dim InBoxTxtStr As String

        Try
            ctrl = sender

            ' Characters from position 16 on hold the number after the 16-character prefix
            ' lbl_UserOutputs_, so lbl_UserOutputs_12 gives 12.
            If ctrl.Name.Length > 16 Then
                SelUserOutputNum = ctrl.Name.ToString.Substring(16, ctrl.Name.ToString.Length - 16)
                UserOutputChn = 0
                Integer.TryParse(SelUserOutputNum, UserOutputChn)

                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                InBoxTxtStr = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                If String.IsNullOrEmpty(InBoxTxtStr) Then Exit Try
                ' A suffix that does not parse leaves UserOutputChn at 0, which matches no case,
                ' so nothing is stored but the labels are still reloaded.
                Select Case UserOutputChn - 1
                    Case 0
                        My.Settings.UserRelay1 = InBoxTxtStr

                    Case 1
                        My.Settings.UserRelay2 = InBoxTxtStr

                    Case 2
                        My.Settings.UserRelay3 = InBoxTxtStr

                    Case 3
                        My.Settings.UserRelay4 = InBoxTxtStr

                    Case 4
                        My.Settings.UserRelay5 = InBoxTxtStr

                    Case 5
                        My.Settings.UserRelay6 = InBoxTxtStr

                    Case 6
                        My.Settings.UserRelay7 = InBoxTxtStr

                    Case 7
                        My.Settings.UserRelay8 = InBoxTxtStr

                    Case 8
                        My.Settings.UserRelay9 = InBoxTxtStr

                    Case 9
                        My.Settings.UserRelay10 = InBoxTxtStr

                    Case 10
                        My.Settings.UserRelay11 = InBoxTxtStr

                    Case 11
                        My.Settings.UserRelay12 = InBoxTxtStr

                    Case 12
                        My.Settings.UserRelay13 = InBoxTxtStr

                    Case 13
                        My.Settings.UserRelay14 = InBoxTxtStr

                    Case 14
                        My.Settings.UserRelay15 = InBoxTxtStr

                    Case 15
                        My.Settings.UserRelay16 = InBoxTxtStr

                End Select
            End If
            UserOutputsLabel_updateNames()

        Catch ex As Exception
            If False Then
                MsgBox("UserOutputs_SetLabelNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Only records which output was clicked and queues request type 17; no register is written
    ''' here.
    ''' </summary>
    Private Sub btnUserOutputClick(btnClickedUserOutput As Button)
        Dim SelUserOutputNum As String
        Dim UserOutputChn As Integer

        Try
            ' The button prefix Btn_UserOutputs_ is also 16 characters. If the name is shorter,
            ' the index keeps its earlier value and the request is still raised.
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                SelUserOutputNum = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                UserOutputChn = 0
                Integer.TryParse(SelUserOutputNum, UserOutputChn)
                btnClckUserOutputsIdx = UserOutputChn
            End If

            RequestType = 17
            RequestPending = True
            FastRqstRspns = True

        Catch ex As Exception
            If False Then
                MessageBox.Show("btnUserOutputClick() --> " & vbCr & vbLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends the output command for btnClckUserOutputsIdx only while ConnectStatus is True;
    ''' otherwise it does nothing.
    ''' </summary>
    Private Sub UploadUserOutputs()

        Try
            If ConnectStatus = True Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If

        Catch ex As Exception
            If False Then
                MsgBox("UploadUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

#Region "Setup applay"
    ''' <summary>
    ''' Copies words 0 to 2999 of MBRdRegBuf into the memory object, so both arrays need at least
    ''' 3000 entries.
    ''' </summary>
    Public Sub MoveToMemoryObject(ByRef mObj As Device_Memory_Object)

        For i = 0 To 2999
            mObj.FLASH_Memory_ArryUShort(i) = MBRdRegBuf(i)
        Next
    End Sub

    ''' <summary>
    ''' The loop bounds are inclusive, so WordsCount + 1 words are copied. Example: baseAddr 10 with
    ''' WordsCount 4 copies source 10 to 14 into destination 0 to 4.
    ''' </summary>
    Public Sub UpdateBufferForOldFunctions(ByVal baseAddr As Integer, ByVal WordsCount As Integer, ByRef SourceBuffer() As UInt16, ByRef DestBuffer() As UInt16)
        Dim WrtIdx As Integer = 0
        Dim ReadIdx As Integer

        For ReadIdx = baseAddr To baseAddr + WordsCount
            DestBuffer(WrtIdx) = SourceBuffer(ReadIdx)
            WrtIdx += 1
        Next
    End Sub

    ''' <summary>
    ''' Works like UpdateBufferForOldFunctions but writes from DestBaseAddrOfset on, again copying
    ''' WordsCount + 1 words.
    ''' </summary>
    Public Sub UpdateBufferFromOldFunctions(ByVal DestBaseAddrOfset As Integer, ByVal baseAddr As Integer, ByVal WordsCount As Integer, ByRef SourceBuffer() As UInt16, ByRef DestBuffer() As UInt16)
        Dim WrtIdx As Integer = DestBaseAddrOfset
        Dim ReadIdx As Integer

        For ReadIdx = baseAddr To baseAddr + WordsCount
            DestBuffer(WrtIdx) = SourceBuffer(ReadIdx)
            WrtIdx += 1
        Next
    End Sub

    ''' <summary>
    ''' Copies WordsCount + 1 words from SourceOfset into DestBuffer from DestOfset on. An
    ''' out-of-range index is caught and silently leaves a partial copy.
    ''' </summary>
    Public Sub UpdateModBusWriteRegisters(ByVal DestOfset As Integer, ByVal SourceOfset As Integer, ByVal WordsCount As Integer, ByRef DestBuffer() As UInt16, ByRef SourceBuffer() As UInt16)
        Dim WrtIdx As Integer
        Dim ReadIdx As Integer

        Try
            WrtIdx = DestOfset
            For ReadIdx = SourceOfset To SourceOfset + WordsCount
                DestBuffer(WrtIdx) = SourceBuffer(ReadIdx)
                WrtIdx += 1
            Next

        Catch ex As Exception
            If False Then
                MsgBox("UpdateModBusWriteRegisters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

    Private Sub UploadLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLogoToolStripMenuItem.Click

        ' Keeps the new logo form in MBVariable.FrmLogo and shows it modally, so this handler
        ' waits until it closes.
        MBVariable.FrmLogo = New frmLogo()
        MBVariable.FrmLogo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Unlike the counter buttons, this one writes right away through WriteEngineRunHoursUint32 and
    ''' reports its result instead of queuing a request. Its local CounterSetVal hides the field, so
    ''' the field is not changed.
    ''' </summary>
    Private Sub btn_EngineRunHours_write_Click(sender As Object, e As EventArgs) Handles btn_EngineRunHours_write.Click
        Dim InBoxTxtStr As String
        Dim CounterSetVal As UInt32
        Dim SetStats As Boolean

        Try
            CounterSetVal = 0
            InBoxTxtStr = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus")
            ' Non-numeric input shows CntrsSetClearMsg4, and numeric input that fails IsUint32
            ' shows CntrsSetClearMsg3; in both cases nothing is written.
            If IsNumeric(InBoxTxtStr) = True Then
                If IsUint32(InBoxTxtStr) = True Then
                    UInt32.TryParse(InBoxTxtStr, CounterSetVal)
                    SetStats = WriteEngineRunHoursUint32(CounterSetVal)
                    If SetStats = True Then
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

#Region "Mains/Alternator Counters"

    '8211
    Private Sub Btn_SetMainsTotalKWh_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Dim InBoxTxtStr As String
        Dim CounterSetVal As UInt32

        Try
            CounterSetVal = 0
            InBoxTxtStr = InputBox(languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus")
            If IsNumeric(InBoxTxtStr) = True Then
                ' The input must pass IsUint32, as it is parsed into a UInt32.
                If IsUint32(InBoxTxtStr) = True Then
                    ' Sets the value and the address 8211 before raising RequestPending, so
                    ' whatever handles request type 13 sees both values in place.
                    UInt32.TryParse(InBoxTxtStr, CounterSetVal)
                    Me.CounterSetVal = CounterSetVal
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

    '8212
    Private Sub Btn_SetMainsTotalKVArhInd_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Dim InBoxTxtStr As String
        Dim CounterSetVal As UInt32

        Try
            CounterSetVal = 0
            InBoxTxtStr = InputBox(languageDict("SetMainsTotalKVArh(Ind)") & " :", "Rainbow Plus")
            If IsNumeric(InBoxTxtStr) = True Then
                If IsUint32(InBoxTxtStr) = True Then
                    UInt32.TryParse(InBoxTxtStr, CounterSetVal)
                    ' Same queuing as the kWh counter, with address 8212.
                    Me.CounterSetVal = CounterSetVal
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

    '8213
    Private Sub Btn_SetMainsTotalKVArhCap_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Dim InBoxTxtStr As String
        Dim CounterSetVal As UInt32

        Try
            CounterSetVal = 0
            InBoxTxtStr = InputBox(languageDict("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus")
            If IsNumeric(InBoxTxtStr) = True Then
                If IsUint32(InBoxTxtStr) = True Then
                    UInt32.TryParse(InBoxTxtStr, CounterSetVal)
                    ' Same queuing as above, with address 8213.
                    Me.CounterSetVal = CounterSetVal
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

    '8214
    Private Sub Btn_SetExportedKWh_Click(sender As Object, e As EventArgs) Handles Btn_SetExportedKWh.Click
        Dim InBoxTxtStr As String
        Dim CounterSetVal As UInt32

        Try
            CounterSetVal = 0
            InBoxTxtStr = InputBox(languageDict("SetExportedKWh") & " :", "Rainbow Plus")
            If IsNumeric(InBoxTxtStr) = True Then
                If IsUint32(InBoxTxtStr) = True Then
                    UInt32.TryParse(InBoxTxtStr, CounterSetVal)
                    ' Same queuing as above, with address 8214.
                    Me.CounterSetVal = CounterSetVal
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

#End Region

#Region "Fuel filling/consumption Counters"

    '8215
    Private Sub Btn_SetFuelCounter_Click(sender As Object, e As EventArgs) Handles Btn_SetFuelCounter.Click
        Dim InBoxTxtStr As String
        Dim CounterSetVal As UInt32

        Try
            CounterSetVal = 0
            InBoxTxtStr = InputBox(languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus")
            If IsNumeric(InBoxTxtStr) = True Then
                If IsUint32(InBoxTxtStr) = True Then
                    UInt32.TryParse(InBoxTxtStr, CounterSetVal)
                    ' Same queuing as above, with address 8215.
                    Me.CounterSetVal = CounterSetVal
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

    '8217
    Private Sub Btn_SetFuelConsumption_Click(sender As Object, e As EventArgs) Handles Btn_SetFuelConsumption.Click
        Dim InBoxTxtStr As String
        Dim CounterSetVal As UInt32

        Try
            CounterSetVal = 0
            InBoxTxtStr = InputBox(languageDict("SetFuelConsumptionCnt") & " :", "Rainbow Plus")
            If IsNumeric(InBoxTxtStr) = True Then
                If IsUint32(InBoxTxtStr) = True Then
                    UInt32.TryParse(InBoxTxtStr, CounterSetVal)
                    ' Same queuing as above, with address 8217; this handler reports input errors
                    ' with MessageBox.Show and an error icon instead of MsgBox.
                    Me.CounterSetVal = CounterSetVal
                    CounterSetAddr = 8217
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MessageBox.Show(languageDict("CntrsSetClearMsg3"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(languageDict("CntrsSetClearMsg4"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
End Namespace
