' Reads the device's ten most recent event records through holding-register reads and
' single-register writes, drives sixteen user outputs, and queues counter writes from form
' buttons. Events sit in pages of 64 slots of 32 words each: GetLastTenEvent reads the last-event
' index, selects one or two pages through SelectEvntPage, and copies the records into EvntReadBuf,
' with RdEvntNum counting them. User output buttons store an index for UploadUserOutputs and raise
' request 17. UploadUserOutputs sends a command word built from GlobalUserOutputState, which
' UserOutputs_ReadFromDevice refreshes along with the LEDs. Counter buttons check typed values and
' leave CounterSetAddr and CounterSetVal for request 13, raised through the shared RequestType,
' RequestPending and FastRqstRspns flags.
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Drawing.Drawing2D.Matrix
Imports System.Windows
Imports System.Windows.Forms.MessageBox
Imports System.Resources
Imports System.IO
Imports System.ComponentModel.TypeDescriptor


Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Output number parsed from the last clicked button name, 1 to 16 when parsing succeeds. It
    ''' keeps its old value if a name is too short to hold a number.
    ''' </summary>
    Private btnClckUserOutputsIdx As Integer
    ''' <summary>
    ''' One-based index of the newest event, read from register 11169. Zero means there are no
    ''' events, and then nothing more is read.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Receives event records at 32 UShort words per event, oldest first. It is not allocated here,
    ''' so it must already hold room for ten events, 320 words.
    ''' </summary>
    Public EvntReadBuf() As UShort
    ''' <summary>
    ''' Number of events GetLastTenEvent placed in EvntReadBuf, at most ten.
    ''' </summary>
    Public RdEvntNum As UShort
    ''' <summary>
    ''' Register address of the counter chosen by the last counter button. Only the latest click
    ''' survives until request 13 is serviced.
    ''' </summary>
    Private CounterSetAddr As UShort
    ''' <summary>
    ''' Value typed for that counter. IsUint32 has already accepted it.
    ''' </summary>
    Private CounterSetVal As UInt32
    ''' <summary>
    ''' Bit n holds the state of user output n+1, as last read from register 11560. SetUserOutputs
    ''' uses it to build the bit-15 flag.
    ''' </summary>
    Public GlobalUserOutputState As UShort


#Region " Event Data Read Functions "
    ''' <summary>
    ''' Returns 1 on success and anything else on a failed register call, or 0 on an exception. The
    ''' slot of the last event decides whether one read is enough or the older events must come from
    ''' the end of the previous page first.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte
        Try
            Dim RetVal As Byte
            Dim ReadCase As Byte
            Dim NumEventsToRd As Integer
            Dim CurrPageIx As Byte
            Dim StartAddr As UInt16
            Dim OfsetAddr As UInt16
            Dim ReadOfsetAddr As UInt16
            Dim ByteCount As Byte
            Dim ReadLength As Byte
            Dim iBufCount As Integer
            Dim iBufIxTmp As Integer

            RetVal = 0
            ' One register at 11169 holds the last-event index. A failed read returns at once with
            ' the failure code.
            SetMBVars(11169, 1, 1)
            RetVal = Glb_ReadHoldingRegister()

            If RetVal = 1 Then
                LastEventIx = MBRdRegBuf(0)
            Else
                Return RetVal
            End If

            ' With no events the method returns 1 from the index read and leaves EvntReadBuf and
            ' RdEvntNum untouched.
            If LastEventIx > 0 Then

                NumEventsToRd = 10
                CurrPageIx = 0
                OfsetAddr = 0
                ReadOfsetAddr = 0
                StartAddr = 0
                ByteCount = 0
                ReadLength = 0

                ' Splits the one-based index into page and slot. Example: LastEventIx 68 gives
                ' page (67 \ 64) = 1 and slot 67 Mod 64 = 3.
                CurrPageIx = (LastEventIx - 1) \ 64
                OfsetAddr = CUShort((LastEventIx - 1) Mod 64)
                RdEvntNum = 0

                ' Bit 1 of ReadCase is set when an earlier page exists that can supply older
                ' events.
                If CurrPageIx > 0 Then
                    ReadCase = ReadCase Or &H2
                Else
                    ReadCase = ReadCase And Not &H2
                End If

                ' Bit 0 is set when the current page holds at least ten events up to and including
                ' the last one, so slots alone cover the read.
                If OfsetAddr + 1 >= NumEventsToRd Then
                    ReadCase = ReadCase Or &H1
                Else
                    ReadCase = ReadCase And Not &H1
                End If

                Select Case ReadCase
                    ' First page with fewer than ten events: read slots 0 to OfsetAddr. Example:
                    ' LastEventIx 5 reads 5 events from address 3072.
                    Case 0
                        RetVal = SelectEvntPage(CurrPageIx)
                        If RetVal = 1 Then
                            ' A pause separates the page selection write from the data read that
                            ' depends on it.
                            Delay100ms(2)
                            StartAddr = 3072
                            ByteCount = 32
                            ReadLength = OfsetAddr + 1
                            SetMBVars(StartAddr, ByteCount, ReadLength)
                            RetVal = Glb_ReadHoldingRegister()
                            If RetVal = 1 Then
                                ' MBRdRegBufIx gives how many words the read filled, so the copy
                                ' length follows the actual reply.
                                For iBufCount = 0 To (MBRdRegBufIx - 1)
                                    EvntReadBuf(iBufCount) = MBRdRegBuf(iBufCount)
                                Next
                                RdEvntNum = ReadLength
                            Else
                                Return RetVal
                            End If
                        Else
                            Return RetVal
                        End If

                    Case 2 ' last page ,case 1st check the current pages and then check the previous pages
                        ' Later page with fewer than ten events on it. Example LastEventIx 68,
                        ' slot 3: the previous page supplies 10 - 4 = 6 events from slot 64 - 6 =
                        ' 58, at address 3072 + 32*58 = 4928.
                        RetVal = SelectEvntPage(CurrPageIx - 1)
                        If RetVal = 1 Then
                            Delay100ms(2)
                            ReadOfsetAddr = CUShort(64 - (NumEventsToRd - (OfsetAddr + 1)))
                            StartAddr = 3072 + (32 * ReadOfsetAddr)
                            ByteCount = 32
                            ReadLength = NumEventsToRd - OfsetAddr - 1
                            SetMBVars(StartAddr, ByteCount, ReadLength)
                            RetVal = Glb_ReadHoldingRegister()
                            If RetVal = 1 Then
                                For iBufCount = 0 To (MBRdRegBufIx - 1)
                                    EvntReadBuf(iBufCount) = MBRdRegBuf(iBufCount)
                                Next
                                RdEvntNum = ReadLength
                            Else
                                Return RetVal
                            End If
                        Else
                            Return RetVal
                        End If

                        ' Then the current page gives slots 0 to OfsetAddr. This second read
                        ' overwrites the previous page selection, so the order of the two reads
                        ' must stay.
                        RetVal = SelectEvntPage(CurrPageIx)
                        If RetVal = 1 Then
                            Delay100ms(2)
                            StartAddr = 3072
                            ByteCount = 32
                            ReadLength = OfsetAddr + 1
                            SetMBVars(StartAddr, ByteCount, ReadLength)
                            RetVal = Glb_ReadHoldingRegister()
                            If RetVal = 1 Then
                                ' Places the newer events after the older ones. Example slot 3:
                                ' (10 - 4) * 32 = 192, so they start at word 192 and RdEvntNum
                                ' ends at 6 + 4 = 10.
                                iBufIxTmp = (NumEventsToRd - (OfsetAddr + 1)) * 32  '' UShort, for copy the data to specific event Read buffer 
                                For iBufCount = 0 To (MBRdRegBufIx - 1)
                                    EvntReadBuf(iBufCount + iBufIxTmp) = MBRdRegBuf(iBufCount)
                                Next
                                RdEvntNum = RdEvntNum + ReadLength
                            Else
                                Return RetVal
                            End If
                        Else
                            Return RetVal
                        End If

                    ' Ten or more events on the current page, whether or not earlier pages exist:
                    ' read slots OfsetAddr-9 to OfsetAddr. Example LastEventIx 25: slot 24, start
                    ' slot 15, address 3072 + 480 = 3552.
                    Case 1, 3
                        RetVal = SelectEvntPage(CurrPageIx)
                        If RetVal = 1 Then
                            Delay100ms(2)
                            ReadOfsetAddr = CUShort(OfsetAddr - NumEventsToRd + 1)
                            StartAddr = 3072 + (32 * ReadOfsetAddr)
                            ByteCount = 32
                            ReadLength = NumEventsToRd
                            SetMBVars(StartAddr, ByteCount, ReadLength)
                            RetVal = Glb_ReadHoldingRegister()
                            If RetVal = 1 Then
                                For iBufCount = 0 To (MBRdRegBufIx - 1)
                                    EvntReadBuf(iBufCount) = MBRdRegBuf(iBufCount)
                                Next
                                RdEvntNum = ReadLength
                            Else
                                Return RetVal
                            End If
                        Else
                            Return RetVal
                        End If
                End Select

            Else
                Return RetVal
            End If

            Return RetVal


        Catch ex As Exception
            If CommDebugMode Then MsgBox("GetLastTenEvent() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Writes PageNum to register 8199 so that later reads from address 3072 onward come from that
    ''' page. Returns the write result, or 0 on an exception.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try
            Dim RetVal As Byte

            RetVal = 0

            SetMBVars(8199, 1, 1)
            ' MBRegisterDataVar carries the value for Glb_WriteSingleRegister, so it must be set
            ' before that call.
            MBRegisterDataVar = PageNum
            RetVal = Glb_WriteSingleRegister()

            Return RetVal

        Catch ex As Exception
            If CommDebugMode Then MsgBox("SelectEvntPage() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#End Region

    ''' <summary>
    ''' All sixteen output buttons share this handler. The sender's name tells them apart.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    Btn_UserOutputs_1.Click, _
    Btn_UserOutputs_2.Click, _
    Btn_UserOutputs_3.Click, _
    Btn_UserOutputs_4.Click, _
    Btn_UserOutputs_5.Click, _
    Btn_UserOutputs_6.Click, _
    Btn_UserOutputs_7.Click, _
    Btn_UserOutputs_8.Click, _
    Btn_UserOutputs_9.Click, _
    Btn_UserOutputs_10.Click, _
    Btn_UserOutputs_11.Click, _
    Btn_UserOutputs_12.Click, _
    Btn_UserOutputs_13.Click, _
    Btn_UserOutputs_14.Click, _
    Btn_UserOutputs_15.Click, _
    Btn_UserOutputs_16.Click

        Try
            btnUserOutputClick(CType(sender, Button))
        Catch ex As Exception
            If CommDebugMode Then MessageBox.Show("Btn_UserOutputs_Click() --> " & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Clearing both flags stops a half-prepared request from staying queued after a
            ' failure.
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    ' Set logic output state 
#Region "User outputs Functions"

    ''' <summary>
    ''' Sends the output number 1 to 16 to register 8201. Bit 15 is set when GlobalUserOutputState
    ''' shows that output on. Example: index 3 with state &amp;H0004 sends &amp;H8003, and with that
    ''' bit clear it sends 3.
    ''' </summary>
    Public Sub SetUserOutputs(ByVal index As Integer)
        Try
            Dim RetVal As Integer
            Dim resetFlagSingleVar As Integer
            Dim resetFlag As UInt16
            ' Output n maps to bit n-1. The state is only as fresh as the last
            ' UserOutputs_ReadFromDevice.
            resetFlagSingleVar = (GlobalUserOutputState And (1 << (index - 1)))
            resetFlag = Convert.ToUInt16(index)
            If resetFlagSingleVar > 0 Then
                resetFlag = resetFlag Or &H8000
            Else
                resetFlag = resetFlag Or &H0
            End If

            RetVal = 0

            MBRegisterDataVar = resetFlag
            SetMBVars(8201, 1, 1)

            RetVal = Glb_WriteSingleRegister()
            If RetVal = 1 Then
                Dim var As Integer
                var = 0
            End If
        Catch ex As Exception
            If CommDebugMode Then MsgBox("SetUserOutputs() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' A single click on any output label reloads all sixteen names from settings.
    ''' </summary>
    Public Sub Update_UserOutputsNames(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    lbl_UserOutputs_1.Click, _
    lbl_UserOutputs_2.Click, _
    lbl_UserOutputs_3.Click, _
    lbl_UserOutputs_4.Click, _
    lbl_UserOutputs_5.Click, _
    lbl_UserOutputs_6.Click, _
    lbl_UserOutputs_7.Click, _
    lbl_UserOutputs_8.Click, _
    lbl_UserOutputs_9.Click, _
    lbl_UserOutputs_10.Click, _
    lbl_UserOutputs_11.Click, _
    lbl_UserOutputs_12.Click, _
    lbl_UserOutputs_13.Click, _
    lbl_UserOutputs_14.Click, _
    lbl_UserOutputs_15.Click, _
    lbl_UserOutputs_16.Click
        Try
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If CommDebugMode Then MsgBox("Update_UserOutputsNames() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Label n always takes setting UserRelayn. Names edited by double-click reach the labels
    ''' through this method.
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
    ''' Reads one word from register 11560 and shows each of its low 16 bits on the matching LED.
    ''' Example: &amp;H0005 lights outputs 1 and 3 and turns off the rest.
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()


        Try
            Dim RetVal As Short
            Dim resetReg_cnt As Integer
            Dim Req_rslt As UInt16
            SetMBVars(11560, 1, 1)

            RetVal = Glb_ReadHoldingRegister()

            ' Any positive result counts as a reply here. When there is no reply, both the stored
            ' state and the LEDs stay as they were.
            If RetVal > 0 Then
                Req_rslt = MBRdRegBuf(0)
                ' Stored before the LEDs are updated, so a later SetUserOutputs sees the same
                ' state that is displayed.
                GlobalUserOutputState = MBRdRegBuf(0)
                For resetReg_cnt = 0 To (15)
                    If ((Req_rslt >> (resetReg_cnt And &HF)) And &H1) > 0 Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", resetReg_cnt + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", resetReg_cnt + 1, 0)
                    End If
                Next
            Else ' not received response

            End If
        Catch ex As Exception
            If CommDebugMode Then MsgBox("UserOutputs_ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Finds the control in TblLayout_UserOutputs whose name is exactly type plus index and sets
    ''' its LED image. The exact comparison keeps index 1 from matching the control ending in 10.
    ''' Nothing happens when no control matches.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        For Each cntrl As Control In TblLayout_UserOutputs.Controls
            If cntrl.Name.ToString.Contains(type) Then
                If type & index.ToString = cntrl.Name.ToString Then
                    Set_UserOutputsState(state, cntrl)
                    Return
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Any positive State shows the lit image. Zero or a negative State shows the unlit one.
    ''' </summary>
    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try


            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If

        Catch ex As Exception
            If CommDebugMode Then MsgBox("Set_UserOutputsState() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking a label asks for a new name, saves it under the matching UserRelay setting
    ''' and refreshes all labels.
    ''' </summary>
    Private Sub UserOutputs_SetLabelNames(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    lbl_UserOutputs_1.MouseDoubleClick, _
    lbl_UserOutputs_2.MouseDoubleClick, _
    lbl_UserOutputs_3.MouseDoubleClick, _
    lbl_UserOutputs_4.MouseDoubleClick, _
    lbl_UserOutputs_5.MouseDoubleClick, _
    lbl_UserOutputs_6.MouseDoubleClick, _
    lbl_UserOutputs_7.MouseDoubleClick, _
    lbl_UserOutputs_8.MouseDoubleClick, _
    lbl_UserOutputs_9.MouseDoubleClick, _
    lbl_UserOutputs_10.MouseDoubleClick, _
    lbl_UserOutputs_11.MouseDoubleClick, _
    lbl_UserOutputs_12.MouseDoubleClick, _
    lbl_UserOutputs_13.MouseDoubleClick, _
    lbl_UserOutputs_14.MouseDoubleClick, _
    lbl_UserOutputs_15.MouseDoubleClick, _
    lbl_UserOutputs_16.MouseDoubleClick
        Try
            Dim cntrlSrc As Control
            Dim Lbl_Names As String
            Dim indexvar As String
            Dim index As Integer
            cntrlSrc = CType(sender, Control)
            ' Get Label index
            If cntrlSrc.Name.Length > 16 Then
                ' The prefix "lbl_UserOutputs_" is 16 characters long, so the rest is the number.
                ' Example: "lbl_UserOutputs_12" gives "12". A failed parse leaves index 0, which
                ' matches no case.
                indexvar = cntrlSrc.Name.ToString().Substring(16, cntrlSrc.Name.ToString().Length - 16)
                index = 0
                Int32.TryParse(indexvar, index)
                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                Lbl_Names = InputBox(languageDict.Item("UserOutputName"), "Rainbow Plus")
                If String.IsNullOrEmpty(Lbl_Names) Then Exit Try
                Select Case index
                    Case 1
                        My.Settings.UserRelay1 = Lbl_Names
                    Case 2
                        My.Settings.UserRelay2 = Lbl_Names
                    Case 3
                        My.Settings.UserRelay3 = Lbl_Names
                    Case 4
                        My.Settings.UserRelay4 = Lbl_Names
                    Case 5
                        My.Settings.UserRelay5 = Lbl_Names
                    Case 6
                        My.Settings.UserRelay6 = Lbl_Names
                    Case 7
                        My.Settings.UserRelay7 = Lbl_Names
                    Case 8
                        My.Settings.UserRelay8 = Lbl_Names
                    Case 9
                        My.Settings.UserRelay9 = Lbl_Names
                    Case 10
                        My.Settings.UserRelay10 = Lbl_Names
                    Case 11
                        My.Settings.UserRelay11 = Lbl_Names
                    Case 12
                        My.Settings.UserRelay12 = Lbl_Names
                    Case 13
                        My.Settings.UserRelay13 = Lbl_Names
                    Case 14
                        My.Settings.UserRelay14 = Lbl_Names
                    Case 15
                        My.Settings.UserRelay15 = Lbl_Names
                    Case 16
                        My.Settings.UserRelay16 = Lbl_Names
                End Select
            End If
            UserOutputsLabel_updateNames()

        Catch ex As Exception
            If CommDebugMode Then MsgBox("UserOutputs_SetLabelNames() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the clicked output number and raises request 17. The device is not written here;
    ''' UploadUserOutputs passes btnClckUserOutputsIdx to SetUserOutputs.
    ''' </summary>
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Try
            Dim indexvar As String
            Dim index As Integer
            ' get index
            If btnClickedUserOutput.Name.ToString().Length > 16 Then
                ' "Btn_UserOutputs_" is also 16 characters, so "Btn_UserOutputs_7" yields 7.
                indexvar = btnClickedUserOutput.Name.ToString().Substring(16, btnClickedUserOutput.Name.ToString().Length - 16)
                index = 0
                Int32.TryParse(indexvar, index)
                btnClckUserOutputsIdx = index
            End If

            ' These three flags are set together to queue the request. The catch below clears the
            ' last two.
            RequestType = 17
            RequestPending = True
            FastRqstRspns = True

        Catch ex As Exception
            If CommDebugMode Then MessageBox.Show("btnUserOutputClick() --> " & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            RequestPending = False
            FastRqstRspns = False
        End Try

    End Sub

    ''' <summary>
    ''' Sends the stored output number only while ConnectStatus is true. Otherwise the click has no
    ''' effect on the device.
    ''' </summary>
    Private Sub UploadUserOutputs()
        Try
            If ConnectStatus Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If
        Catch ex As Exception
            If CommDebugMode Then MsgBox("UploadUserOutputs() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


#End Region
    ''' <summary>
    ''' Copies exactly 3000 words, indexes 0 to 2999, from MBRdRegBuf into the object's flash array.
    ''' Both arrays must have at least that many entries.
    ''' </summary>
    Public Sub MoveToMemoryObject(ByRef mObj As Device_Memory_Object)
        For i As Integer = 0 To 2999
            mObj.FLASH_Memory_ArryUShort(i) = MBRdRegBuf(i)

        Next

    End Sub
    ''' <summary>
    ''' Copies SourceBuffer(baseAddr) through SourceBuffer(baseAddr + WordsCount) into DestBuffer
    ''' starting at 0. The upper bound is inclusive, so WordsCount + 1 words move. Example: baseAddr
    ''' 10 and WordsCount 4 copy source 10 to 14 into dest 0 to 4.
    ''' </summary>
    Public Sub UpdateBufferForOldFunctions(ByVal baseAddr As Integer, ByVal WordsCount As Integer, ByRef SourceBuffer() As UShort, ByRef DestBuffer() As UShort)
        Dim destCnt As Integer
        destCnt = 0
        For Register_Count As Integer = baseAddr To baseAddr + WordsCount
            DestBuffer(destCnt) = SourceBuffer(Register_Count)
            destCnt = destCnt + 1
        Next

    End Sub

    ''' <summary>
    ''' Same inclusive copy of WordsCount + 1 words, but writing starts at DestBaseAddrOfset.
    ''' Example: offset 100, baseAddr 0 and WordsCount 2 fill dest 100 to 102.
    ''' </summary>
    Public Sub UpdateBufferFromOldFunctions(ByVal DestBaseAddrOfset As Integer, ByVal baseAddr As Integer, ByVal WordsCount As Integer, ByRef SourceBuffer() As UShort, ByRef DestBuffer() As UShort)
        Dim destCnt As Integer
        destCnt = DestBaseAddrOfset
        For Register_Count As Integer = baseAddr To baseAddr + WordsCount
            DestBuffer(destCnt) = SourceBuffer(Register_Count)
            destCnt = destCnt + 1
        Next

    End Sub

    ''' <summary>
    ''' Same inclusive copy, with the destination array passed before the source. A bounds exception
    ''' stops the loop with the words already copied left in place, and it is shown only in debug
    ''' mode.
    ''' </summary>
    Public Sub UpdateModBusWriteRegisters(ByVal DestOfset As Integer, ByVal SourceOfset As Integer, ByVal WordsCount As Integer, ByRef DestBuffer() As UShort, ByRef SourceBuffer() As UShort)
        Try


            Dim destCnt As Integer
            destCnt = DestOfset
            For Register_Count As Integer = SourceOfset To SourceOfset + WordsCount
                DestBuffer(destCnt) = SourceBuffer(Register_Count)
                destCnt = destCnt + 1
            Next
        Catch ex As Exception
            If CommDebugMode Then MsgBox("UpdateModBusWriteRegisters() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub

    ''' <summary>
    ''' Each open creates a new frmLogo, keeps it in MBVariable.FrmLogo and shows it modally.
    ''' </summary>
    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.ShowDialog()
    End Sub

    Private Sub btn_EngineRunHours_write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        Try
            Dim registersToSet As UInteger = 0
            Dim Txt_RegisterValue As String
            Txt_RegisterValue = InputBox(languageDict.Item("SetEngineRunHours") + " :", "Rainbow Plus")
            ' Checked with IsNumeric, then with IsUint32 for range. Unlike the counters below,
            ' this writes straight away instead of queueing a request. Any exception shows the
            ' failure message.
            If IsNumeric(Txt_RegisterValue) = True Then
                If IsUint32(Txt_RegisterValue) = True Then
                    ' The parse result is not checked; the range test just above has already
                    ' accepted the text.
                    UInteger.TryParse(Txt_RegisterValue, registersToSet)
                    Dim resetSuccess As Boolean
                    ' The returned Boolean alone chooses between the success and failure messages.
                    resetSuccess = WriteEngineRunHoursUint32(registersToSet)
                    If resetSuccess = True Then
                        MsgBox(languageDict.Item("CntrsSetClearMsg1"))
                    Else
                        MsgBox(languageDict.Item("CntrsSetClearMsg2"))
                    End If
                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception
            MsgBox(languageDict.Item("CntrsSetClearMsg2"))
        End Try

    End Sub

#Region "Reset common event counters"

    ''' <summary>
    ''' Prompts for a new mains total kWh value. Non-numeric text shows message 4 and an
    ''' out-of-range value shows message 3; neither queues anything.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim registersToSet As UInteger = 0
            Dim Txt_RegisterValue As String

            '"Get Current Active Language Description From resource file in variable languageDict_KeyValue "
            Txt_RegisterValue = InputBox(languageDict.Item("SetMainsTotalKWh") _
                                                         + " :", "Rainbow Plus")
            ' The value must pass IsUint32, as CounterSetVal is 32-bit. The write is
            ' queued as request 13 using CounterSetAddr and CounterSetVal. A second click before
            ' the request is serviced replaces both values.
            If IsNumeric(Txt_RegisterValue) = True Then
                If IsUint32(Txt_RegisterValue) = True Then
                    UInteger.TryParse(Txt_RegisterValue, registersToSet)
                    CounterSetVal = registersToSet


                    ' Register for the mains total kWh counter.
                    CounterSetAddr = 8211


                    ' Any exception in this handler is dropped without a message, and the request
                    ' flags keep whatever values they had.
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True

                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))

            End If

        Catch ex As Exception
        End Try


    End Sub


    ''' <summary>
    ''' Prompts for the inductive kVArh total. The checks and messages are the same as for kWh.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click

        Try
            Dim registersToSet As UInteger = 0
            Dim Txt_RegisterValue As String

            '"Get Current Active Language Description From resource file in variable languageDict_KeyValue "
            Txt_RegisterValue = InputBox(languageDict.Item("SetMainsTotalKVArh(Ind)") _
                                                        + " :", "Rainbow Plus")
            If IsNumeric(Txt_RegisterValue) = True Then
                ' Same IsUint32 limit and request 13 queue as the kWh counter. Only the address
                ' differs.
                If IsUint32(Txt_RegisterValue) = True Then
                    UInteger.TryParse(Txt_RegisterValue, registersToSet)
                    CounterSetVal = registersToSet


                    ' Register for the inductive kVArh total.
                    CounterSetAddr = 8212


                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True

                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))

            End If

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Prompts for the capacitive kVArh total. It has the same checks and the same request 13 queue
    ''' as the other counters.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click


        Try
            Dim registersToSet As UInteger = 0
            Dim Txt_RegisterValue As String

            '"Get Current Active Language Description From resource file in variable languageDict_KeyValue "
            Txt_RegisterValue = InputBox(languageDict.Item("SetMainsTotalKVArh(Cap)") _
                                                        + " :", "Rainbow Plus")
            If IsNumeric(Txt_RegisterValue) = True Then
                If IsUint32(Txt_RegisterValue) = True Then
                    UInteger.TryParse(Txt_RegisterValue, registersToSet)
                    CounterSetVal = registersToSet


                    ' Register for the capacitive kVArh total.
                    CounterSetAddr = 8213


                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True

                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))

            End If

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Prompts for the exported kWh total. It is checked and queued like the other counters.
    ''' </summary>
    Private Sub Btn_SetExportedKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim registersToSet As UInteger = 0
            Dim Txt_RegisterValue As String

            '"Get Current Active Language Description From resource file in variable languageDict_KeyValue "
            Txt_RegisterValue = InputBox(languageDict.Item("SetExportedKWh") _
                                                        + " :", "Rainbow Plus")
            If IsNumeric(Txt_RegisterValue) = True Then
                If IsUint32(Txt_RegisterValue) = True Then
                    UInteger.TryParse(Txt_RegisterValue, registersToSet)
                    CounterSetVal = registersToSet


                    ' Register for the exported kWh total.
                    CounterSetAddr = 8214


                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True

                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Prompts for the fuel filling counter.
    ''' </summary>
    Private Sub Btn_SetFuelCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelCounter.Click

        Try
            Dim registersToSet As UInteger = 0
            Dim Txt_RegisterValue As String

            '"Get Current Active Language Description From resource file in variable languageDict_KeyValue "
            Txt_RegisterValue = InputBox(languageDict.Item("SetFuelFillingCnt") _
                                                       + " :", "Rainbow Plus")
            If IsNumeric(Txt_RegisterValue) = True Then
                ' Same IsUint32 limit and request 13 queue. Only the address differs.
                If IsUint32(Txt_RegisterValue) = True Then
                    UInteger.TryParse(Txt_RegisterValue, registersToSet)
                    CounterSetVal = registersToSet


                    ' Register for the fuel filling counter.
                    CounterSetAddr = 8215


                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True

                Else
                    MsgBox(languageDict.Item("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict.Item("CntrsSetClearMsg4"))

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Prompts for the fuel consumption counter.
    ''' </summary>
    Private Sub Btn_SetFuelConsumption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelConsumption.Click
        Try
            Dim registersToSet As UInteger = 0
            Dim Txt_RegisterValue As String

            '"Get Current Active Language Description From resource file in variable languageDict_KeyValue "
            Txt_RegisterValue = InputBox(languageDict.Item("SetFuelConsumptionCnt") _
                                                         + " :", "Rainbow Plus")
            If IsNumeric(Txt_RegisterValue) = True Then
                ' Same IsUint32 limit and request 13 queue. This handler shows its errors with an
                ' error icon instead of MsgBox.
                If IsUint32(Txt_RegisterValue) = True Then
                    UInteger.TryParse(Txt_RegisterValue, registersToSet)
                    CounterSetVal = registersToSet


                    ' Register for the fuel consumption counter.
                    CounterSetAddr = 8217


                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True

                Else
                    MessageBox.Show(languageDict.Item("CntrsSetClearMsg3"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Else
                MessageBox.Show(languageDict.Item("CntrsSetClearMsg4"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
        End Try

    End Sub


#End Region


End Class
End Namespace
