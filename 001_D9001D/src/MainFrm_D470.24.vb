' Reads the device's event log, switches and shows sixteen user outputs, sets 32-bit counters and
' fills the digital-output labels on the main form, all through register reads and writes. Each
' device exchange takes two steps: SetMBVars sets the address and sizes, then
' Glb_ReadHoldingRegister, Glb_WriteSingleRegister or Glb_WriteMultiRegister runs it. Read data
' lands in MBRdRegBuf, with MBRdRegBufIx words, and a status of 1 means success. Event records are
' paged: a page number is written to 8224 before records are read from 3072 upwards. The click
' handlers do not talk to the device; they store an index or value in fields, set RequestType and
' raise RequestPending and FastRqstRspns, and methods such as UploadUserOutputs later act on those
' fields.
Imports System.IO.Ports

Imports System.Net.Sockets
Imports System
Imports System.Windows.Forms

Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Drawing
Imports D9001D.MainControlModule

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits Form

    Private btnClckUserOutputsIdx As Integer ' Handle Manual Control Outputs Btns: each output has two Btns;UserOutputsIdx used to identifie which output was clicked.  

#Region "EVENTS"

    ''' <summary>
    ''' RequestPending and RequestType are raised together by the click handlers below (17 for a
    ''' user output, 13 for a counter set) and cleared again when a handler fails.
    ''' </summary>
    Public RequestPending As Boolean
    Public RequestType As Integer

    ''' <summary>
    ''' Address and value chosen in the counter-set dialogs, held until the request is served; they
    ''' match the parameters of WriteMainsCounters.
    ''' </summary>
    Private CounterSetAddr As UInt16
    Private CounterSetVal   As UInt32

    '------------------------------------------------------------------------------
    Public Function GetLastTenEvent() As Byte

        Dim LastEventIxHi As Byte
        Dim LastEventIxLo As UInt16
        Dim ModLastFire As UInt16

        Dim RdAdNum As Byte
        Dim HldWrBufIx As Integer

        ' -------- 16 BIT READ -----
        Dim RdAdStartL As UInt16
        Dim RdRqWRCNT As Byte
        Dim HldBufIx As Integer


        Dim EvntRq As Byte
        Dim EvntRqLast As Integer

        Try

            EvntRq = 0

            ' Read EvntCntnew
            SetMBVars(11169, 1, 1)

            ' Reads the index of the newest event from register 11169 into LastEventIx; a failed
            ' read is returned at once.
            EvntRq = Glb_ReadHoldingRegister()

            If EvntRq = 1 Then
                LastEventIx = MBRdRegBuf(0)  ' *************** not well defined yet 
            Else
                Return EvntRq
            End If

            ' With no events recorded, the method returns 1 without reading any records and
            ' RdEvntNum keeps its earlier value.
            If (LastEventIx > 0) Then

                EvntRqLast = 10
                LastEventIxHi = 0
                LastEventIxLo = 0
                ModLastFire = 0
                RdAdStartL = 0
                RdRqWRCNT = 0
                RdAdNum = 0

                ' Events sit 64 to a page: Hi is the page of the newest event and Lo its slot.
                ' Example: LastEventIx 68 gives Hi 1 and Lo 3.
                LastEventIxHi = (LastEventIx - 1) \ 64
                LastEventIxLo = (LastEventIx - 1) Mod 64

                RdEvntNum = 0

                ' calculate 
                If (LastEventIxHi > 0) Then
                    GetLastTenEvent = GetLastTenEvent Or &H2
                Else
                    GetLastTenEvent = GetLastTenEvent And 253
                End If

                ' Bit 0 is set when the current page alone holds the last ten events (Lo+1 of at
                ' least 10).
                If ((LastEventIxLo + 1) >= EvntRqLast) Then
                    GetLastTenEvent = GetLastTenEvent Or &H1
                Else
                    GetLastTenEvent = GetLastTenEvent And 254
                End If

                ' Case 0 is page 0 with fewer than ten events, case 2 is a later page with fewer
                ' than ten on it, and cases 1 and 3 have ten events on the current page. All four
                ' values are covered.
                Select Case GetLastTenEvent

                    ' 6, 7, 8, 9, 10
                    ' 60-63, 0, 1, 2, 3

                    Case 0
                        EvntRq = SelectEvntPage(LastEventIxHi)
                        If EvntRq = 1 Then

                            ' Pauses between the page-select write and the record read.
                            Delay100ms(2)

                            ' Records start at 3072 on the selected page, and each takes
                            ' GnrlSer2TimeCntrRst registers. Example: LastEventIx 5 reads records
                            ' 0 to 4, so RdEvntNum is 5.
                            RdAdStartL = 3072
                            RdRqWRCNT = GnrlSer2TimeCntrRst
                            RdAdNum = LastEventIxLo + 1

                            ' read by single read
                            SetMBVars(RdAdStartL, RdRqWRCNT, RdAdNum)

                            EvntRq = Glb_ReadHoldingRegister()

                            If EvntRq = 1 Then
                                ' save it to RdEvntBuf
                                For HldBufIx = 0 To (MBRdRegBufIx - 1)

                                    ' Copies the words just read into EvntReadBuf from index 0,
                                    ' which replaces any earlier contents of that range.
                                    EvntReadBuf(HldBufIx) = MBRdRegBuf(HldBufIx)

                                Next
                                RdEvntNum = RdAdNum
                            Else
                                Return EvntRq
                            End If
                        Else
                            Return EvntRq
                        End If
                    Case 2   ' 54-59
                        EvntRq = SelectEvntPage(LastEventIxHi - 1)
                        If EvntRq = 1 Then
                            Delay100ms(2)

                            ' The older part comes from the end of the previous page. Example:
                            ' LastEventIx 68 (Hi 1, Lo 3) gives 10-4 = 6 records, starting at slot
                            ' 64-6 = 58, so slots 58 to 63 of page 0 are read.
                            ModLastFire = 64 - (EvntRqLast - (LastEventIxLo + 1))
                            RdAdStartL = 3072 + ((GnrlSer2TimeCntrRst) * (ModLastFire))

                            RdRqWRCNT = GnrlSer2TimeCntrRst
                            RdAdNum = EvntRqLast - (LastEventIxLo + 1)     '6  

                            SetMBVars(RdAdStartL, RdRqWRCNT, RdAdNum)
                            EvntRq = Glb_ReadHoldingRegister()
                            If EvntRq = 1 Then
                                For HldBufIx = 0 To (MBRdRegBufIx - 1)
                                    EvntReadBuf(HldBufIx) = MBRdRegBuf(HldBufIx)
                                Next
                                RdEvntNum = RdAdNum
                            Else
                                Return EvntRq
                            End If
                            ' 0-3
                            EvntRq = SelectEvntPage(LastEventIxHi)
                            If EvntRq = 1 Then
                                Delay100ms(2)

                                RdAdStartL = 3072
                                RdRqWRCNT = GnrlSer2TimeCntrRst
                                RdAdNum = LastEventIxLo + 1

                                SetMBVars(RdAdStartL, RdRqWRCNT, RdAdNum)
                                EvntRq = Glb_ReadHoldingRegister()
                                If EvntRq = 1 Then

                                    ' The current-page records are appended after the older ones.
                                    ' In the example, the offset is 6 records times
                                    ' GnrlSer2TimeCntrRst words, and RdEvntNum becomes 6+4 = 10.
                                    HldWrBufIx = (EvntRqLast - (LastEventIxLo + 1)) * (GnrlSer2TimeCntrRst)

                                    For HldBufIx = 0 To (MBRdRegBufIx - 1)
                                        EvntReadBuf(HldBufIx + HldWrBufIx) = MBRdRegBuf(HldBufIx)
                                    Next
                                    RdEvntNum += RdAdNum
                                Else
                                    Return EvntRq
                                End If
                            Else
                                Return EvntRq
                            End If
                        Else
                            Return EvntRq
                        End If

                    Case 1, 3    ' 50-59
                        EvntRq = SelectEvntPage(LastEventIxHi)
                        If EvntRq = 1 Then
                            Delay100ms(2)

                            ' The ten newest records on the page end at slot Lo. Example:
                            ' LastEventIx 50 gives Lo 49, so ModLastFire is 40 and slots 40 to 49
                            ' are read.
                            ModLastFire = LastEventIxLo - EvntRqLast + 1     '50

                            RdAdStartL = 3072 + ((GnrlSer2TimeCntrRst) * (ModLastFire))
                            RdRqWRCNT = GnrlSer2TimeCntrRst
                            RdAdNum = EvntRqLast
                            SetMBVars(RdAdStartL, RdRqWRCNT, RdAdNum)
                            EvntRq = Glb_ReadHoldingRegister()
                            If EvntRq = 1 Then
                                For HldBufIx = 0 To (MBRdRegBufIx - 1)
                                    EvntReadBuf(HldBufIx) = MBRdRegBuf(HldBufIx)
                                Next
                                RdEvntNum = RdAdNum
                            Else
                                Return EvntRq
                            End If
                        Else
                            Return EvntRq
                        End If


                End Select
            Else
                Return EvntRq
            End If

            Return EvntRq

        Catch ex As Exception
            ' The message box is disabled, so the exception is swallowed and the False result
            ' becomes 0 as a Byte.
            If False Then MsgBox("GetLastTenEvent() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the page number to register 8224 so that the next reads from 3072 address that page;
    ''' returns the write status, or 0 on an exception.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte

        Dim RqRecieved As Byte

        Try
            RqRecieved = 0
            SetMBVars(8224, 1, 1)
            MBRegisterDataVar = PageNum
            RqRecieved = Glb_WriteSingleRegister()
            Return (RqRecieved)
        Catch ex As Exception
            If False Then MsgBox("SelectEvntPage() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' One handler serves all sixteen output buttons; the sender is passed on as a Button, and
    ''' btnUserOutputClick works out the output number from its name.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(sender As Object, e As EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_2.Click,
        Btn_UserOutputs_3.Click, Btn_UserOutputs_4.Click, Btn_UserOutputs_5.Click, Btn_UserOutputs_6.Click,
        Btn_UserOutputs_7.Click, Btn_UserOutputs_8.Click, Btn_UserOutputs_9.Click, Btn_UserOutputs_10.Click,
        Btn_UserOutputs_11.Click, Btn_UserOutputs_12.Click, Btn_UserOutputs_13.Click, Btn_UserOutputs_14.Click,
        Btn_UserOutputs_15.Click, Btn_UserOutputs_16.Click

        Try
            btnUserOutputClick(sender)

        Catch ex As Exception
            If False Then MessageBox.Show("Btn_UserOutputs_Click() --> " & vbCrLf & ex.Message,
                                          MsgBxPrgTitleStr,
                                          MessageBoxButtons.OK,
                                          MessageBoxIcon.Error)
            ' The request flags are cleared on failure so that a half-built request is not served.
            RequestPending = False
            FastRqstRspns = False

        End Try
    End Sub

    ''' <summary>
    ''' A cached bit mask of the sixteen outputs, where bit n-1 is output n, filled by
    ''' UserOutputs_ReadFromDevice.
    ''' </summary>
    Public GlobalUserOutputState As UInt16

    ''' <summary>
    ''' The command word carries the output number (1 to 16) in its low bits and sets bit 15 when
    ''' the cached state bit of that output is set. Example: index 3 with bit 2 set gives 3 Or 32768
    ''' = 32771, written to register 8226.
    ''' </summary>
    Public Sub SetUserOutputs(ByVal index As Integer)
        Dim LoByte As UInt16
        Dim StateFlag As Integer

        Dim SetUSrOutpt As Integer
        Dim index1 As Integer
        'USER-SET-ReLay-01_Rs_0

        '=1+32768 turn on relay 1 

        Try
            ' Expects a 1-based index, so bit index-1 of the cached mask is tested.
            StateFlag = GlobalUserOutputState And (1 << (index - 1))

            LoByte = Convert.ToUInt16(index)
            If StateFlag > 0 Then
                LoByte = LoByte Or 32768
            Else
                LoByte = LoByte Or 0
            End If
            SetUSrOutpt = 0

            MBRegisterDataVar = LoByte
            SetMBVars(8226, 1, 1)
            SetUSrOutpt = Glb_WriteSingleRegister()

            If SetUSrOutpt = 1 Then index1 = 0

        Catch ex As Exception
            If False Then MsgBox("SetUserOutputs() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' A single click on any output label reloads all sixteen names from the settings.
    ''' </summary>
    Public Sub Update_UserOutputsNames(sender As Object, e As EventArgs) Handles lbl_UserOutputs_1.Click,
        lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click, lbl_UserOutputs_4.Click, lbl_UserOutputs_5.Click,
        lbl_UserOutputs_6.Click, lbl_UserOutputs_7.Click, lbl_UserOutputs_8.Click, lbl_UserOutputs_9.Click,
        lbl_UserOutputs_10.Click, lbl_UserOutputs_11.Click, lbl_UserOutputs_12.Click, lbl_UserOutputs_13.Click,
        lbl_UserOutputs_14.Click, lbl_UserOutputs_15.Click, lbl_UserOutputs_16.Click
        Try
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If False Then MsgBox("Update_UserOutputsNames() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' Copies the sixteen stored relay names into their labels; output n uses setting UserRelayn.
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
    ''' Reads a single register at 12660, keeps the word as the new GlobalUserOutputState, and
    ''' lights one indicator per bit. Example: 5 (binary 101) turns on outputs 1 and 3 and turns the
    ''' other fourteen off.
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()
        Dim RequestRslt As Short
        Dim StateWord As UInt16
        Dim BitCount As Integer


        Try

            ' -------- 16 BIT READ -----

            'User Outupts Addresses: 12660-12675

            SetMBVars(12660, 1, 1)
            RequestRslt = Glb_ReadHoldingRegister()
            If RequestRslt > 0 Then

                StateWord = MBRdRegBuf(0)
                GlobalUserOutputState = MBRdRegBuf(0)
                BitCount = 0
                Do
                    ' Masking with 15 keeps the shift within the 16 bits of the word; bit b drives
                    ' indicator b+1.
                    If ((StateWord >> (BitCount And 15)) And 1) > 0 Then

                        SelectUserOutputsControls("PctBx_UserOutputs_", BitCount + 1, 1)
                    Else

                        SelectUserOutputsControls("PctBx_UserOutputs_", BitCount + 1, 0)


                    End If
                    BitCount += 1
                Loop While BitCount <= 15
            End If

        Catch ex As Exception
            If False Then MsgBox("UserOutputs_ReadFromDevice() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the child of TblLayout_UserOutputs whose name is exactly the prefix plus the index and
    ''' stops at the first match; the exact test stops index 1 from matching _10 to _16. If nothing
    ''' matches, no control changes.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)

        For Each Ctrl As Control In Me.TblLayout_UserOutputs.Controls

            If Ctrl.Name.ToString.Contains(type) Then

                If type & index.ToString = Ctrl.Name.ToString Then
                    Set_UserOutputsState(state, Ctrl)
                    Exit Sub
                End If
            End If
        Next

    End Sub

    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)

        Try

            ' Any state above 0 shows the lit LED image and 0 or less shows the unlit one.
            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If

        Catch ex As Exception
            If False Then MsgBox("Set_UserOutputsState() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking a label asks for a new name and stores it in the matching UserRelay setting,
    ''' then refreshes every label.
    ''' </summary>
    Private Sub UserOutputs_SetLabelNames(sender As Object, e As MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick,
        lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick,
        lbl_UserOutputs_5.MouseDoubleClick, lbl_UserOutputs_6.MouseDoubleClick, lbl_UserOutputs_7.MouseDoubleClick,
        lbl_UserOutputs_8.MouseDoubleClick, lbl_UserOutputs_9.MouseDoubleClick, lbl_UserOutputs_10.MouseDoubleClick,
        lbl_UserOutputs_11.MouseDoubleClick, lbl_UserOutputs_12.MouseDoubleClick, lbl_UserOutputs_13.MouseDoubleClick,
        lbl_UserOutputs_14.MouseDoubleClick, lbl_UserOutputs_15.MouseDoubleClick, lbl_UserOutputs_16.MouseDoubleClick

        Dim lCntrl As Control
        Dim Indx As Integer
        Dim labelVlue As String
        Dim newId As String

        Try
            lCntrl = CType(sender, Control)
            ' UsrOutputs_1
            If lCntrl.Name.Length > 16 Then
                ' The prefix lbl_UserOutputs_ is 16 characters long, so what follows is the output
                ' number.
                newId = lCntrl.Name.ToString.Substring(16, lCntrl.Name.ToString.Length - 16)
                Indx = 0
                Integer.TryParse(newId, Indx)
                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                labelVlue = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                If String.IsNullOrEmpty(labelVlue) Then Exit Try
                ' A number that fails to parse leaves Indx at 0, which gives case -1, so nothing
                ' is stored.
                Select Case Indx - 1
                    Case 0
                        My.Settings.UserRelay1 = labelVlue
                    Case 1
                        My.Settings.UserRelay2 = labelVlue
                    Case 2
                        My.Settings.UserRelay3 = labelVlue
                    Case 3
                        My.Settings.UserRelay4 = labelVlue
                    Case 4
                        My.Settings.UserRelay5 = labelVlue
                    Case 5
                        My.Settings.UserRelay6 = labelVlue
                    Case 6
                        My.Settings.UserRelay7 = labelVlue
                    Case 7
                        My.Settings.UserRelay8 = labelVlue
                    Case 8
                        My.Settings.UserRelay9 = labelVlue
                    Case 9
                        My.Settings.UserRelay10 = labelVlue
                    Case 10
                        My.Settings.UserRelay11 = labelVlue
                    Case 11
                        My.Settings.UserRelay12 = labelVlue
                    Case 12
                        My.Settings.UserRelay13 = labelVlue
                    Case 13
                        My.Settings.UserRelay14 = labelVlue
                    Case 14
                        My.Settings.UserRelay15 = labelVlue
                    Case 15
                        My.Settings.UserRelay16 = labelVlue

                End Select
            End If

            UserOutputsLabel_updateNames()

        Catch ex As Exception
            If False Then MsgBox("UserOutputs_SetLabelNames() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Btn_UserOutputs_ is also 16 characters long, so the remainder is the output number; a failed
    ''' parse stores 0, and a name that is too short keeps the previous index.
    ''' </summary>
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Dim Indx As Integer
        Dim newId As String

        Try
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                newId = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)

                Indx = 0
                Integer.TryParse(newId, Indx)
                btnClckUserOutputsIdx = Indx
            End If
            ' The device is not written here; RequestType 17 with RequestPending marks the click
            ' for later service, and the index is kept in btnClckUserOutputsIdx for
            ' UploadUserOutputs.
            RequestType = 17

            RequestPending = True
            FastRqstRspns = True

        Catch ex As Exception
            If False Then MessageBox.Show("btnUserOutputClick() --> " & vbCrLf & ex.Message,
                                          MsgBxPrgTitleStr,
                                          MessageBoxButtons.OK,
                                          MessageBoxIcon.Error)
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends the command for the last clicked output, and only while ConnectStatus is set.
    ''' </summary>
    Private Sub UploadUserOutputs()
        Try
            If ConnectStatus Then

                SetUserOutputs(btnClckUserOutputsIdx)
            End If

        Catch ex As Exception
            If False Then MsgBox("UploadUserOutputs() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
        End Try
    End Sub


    Private Sub UploadLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLogoToolStripMenuItem.Click
        ' A new logo dialog is created and stored in MBVariable.FrmLogo on each use, then shown
        ' modally.
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.ShowDialog()

    End Sub
    ''' <summary>
    ''' Accepts only text that passes both IsNumeric and IsUint32, then queues the value for counter
    ''' address 8214 as request type 13. Non-numeric text shows CntrsSetClearMsg4, and numeric text
    ''' that fails IsUint32 shows CntrsSetClearMsg3.
    ''' </summary>
    Private Sub Btn_SetExportedKWh_Click(sender As Object, e As EventArgs)
        Try
            Dim s As String

            Dim val As UInt32 = 0

            s = InputBox(languageDict("SetExportedKWh") & " :", "Rainbow Plus")
            If IsNumeric(s) Then
                If s.IsUint32 Then
                    UInt32.TryParse(s, val)
                    CounterSetVal = val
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
    ''' Same flow as the exported kWh dialog, but it targets counter address 8215.
    ''' </summary>
    Private Sub Btn_SetFuelCounter_Click(sender As Object, e As EventArgs)
        Try
            Dim s As String

            Dim val As UInt32 = 0

            s = InputBox(languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus")
            If IsNumeric(s) Then
                If s.IsUint32 Then
                    UInt32.TryParse(s, val)
                    CounterSetVal = val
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

    ''' <summary>
    ''' Same flow again for counter address 8217, with its errors shown in message boxes with an
    ''' error icon.
    ''' </summary>
    Private Sub Btn_SetFuelConsumption_Click(sender As Object, e As EventArgs)
        Try
            Dim s As String

            Dim val As UInt32 = 0

            s = InputBox(languageDict("SetFuelConsumptionCnt") & " :", "Rainbow Plus")
            If IsNumeric(s) Then
                If s.IsUint32 Then
                    UInt32.TryParse(s, val)
                    CounterSetVal = val
                    CounterSetAddr = 8217
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True

                Else
                    MessageBox.Show(languageDict("CntrsSetClearMsg3"),
                                    "Rainbow Plus",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                End If

            Else
                MessageBox.Show(languageDict("CntrsSetClearMsg4"),
                                "Rainbow Plus",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets a 32-bit counter in three steps, and each must return 1: unlock configuration writes,
    ''' stage the value at 3072 (the same base address that event reads use), then write the command
    ''' word &amp;HAAAA to Addr. Any failed step returns False, and exceptions reach the caller.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UInt16, ByVal value As UInt32) As Boolean

        Dim requestRslt As Integer

        requestRslt = UnLockDevCnfgWrPassWord()
        If requestRslt = 1 Then
            ' The value is staged as low word first. Example: 100000 (&H186A0) becomes word 0 =
            ' 34464 (&H86A0) and word 1 = 1.
            MBWrRegBuf(1) = (value >> 16) And 65535
            MBWrRegBuf(0) = value And 65535
            SetMBVars(3072, 2, 1)
            requestRslt = Glb_WriteMultiRegister()
            If requestRslt = 1 Then

                MBRegisterDataVar = &HAAAA
                SetMBVars(Addr, 1, 1)
                If Glb_WriteSingleRegister = 1 Then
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
    ''' Same unlock, stage and command sequence as WriteMainsCounters, with the command going to
    ''' fixed address 8216; an exception returns False.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        Dim requestRslt As Integer
        Try
            requestRslt = UnLockDevCnfgWrPassWord()
            If requestRslt = 1 Then
                MBWrRegBuf(1) = (Hours >> 16) And 65535
                MBWrRegBuf(0) = Hours And 65535
                SetMBVars(3072, 2, 1)
                requestRslt = Glb_WriteMultiRegister()
                If requestRslt = 1 Then

                    MBRegisterDataVar = &HAAAA
                    SetMBVars(8216, 1, 1)
                    If Glb_WriteSingleRegister = 1 Then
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
    ''' A direct 16-bit write to register 8197, with no unlock step and no staging.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean
        Try
            MBRegisterDataVar = Hours
            SetMBVars(8197, 1, 1)
            If Glb_WriteSingleRegister = 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Output labels are indexed by output number 1 to 40, and slot 0 is only filler. Both lists
    ''' must be assigned before InitDigitalOutputScadaNames runs, because only
    ''' AlarmsStringForOutPuts is created here.
    ''' </summary>
    Public ScadaOutputControlArry As IList(Of Control)
    Public ScadaOutputControlState   As IList(Of Control)
    Public AlarmsStringForOutPuts As New List(Of String)

    Private Sub InitDigitalOutputScadaNames()
        Dim indx As Integer = 0

        ' Adds 41 placeholder controls (0 To 40) so that slots 0 to 40 exist before labels are put
        ' in by number.
        If ScadaOutputControlArry.Count < 40 Then
            For iIndx As Integer = 0 To 40

                Dim cl As New Control
                Dim cl1 As New Control
                ScadaOutputControlArry.Add(cl)
                ScadaOutputControlState.Add(cl1)
            Next
        End If

        For Each Ctrl As Control In Me.Panel_Output_1.Controls
            If Ctrl.Name.Contains("Lbl_Output_fnc_") Then
                ' Lbl_Output_fnc_ and Lbl_Output_stt_ are both 15 characters long, so the
                ' remainder is the output number; the string is converted to the list index.
                Dim stt As String = Ctrl.Name.Substring(15, Ctrl.Name.Length - 15)
                ScadaOutputControlArry(stt) = Ctrl

            ElseIf Ctrl.Name.Contains("Lbl_Output_stt_") Then
                Dim stt As String = Ctrl.Name.Substring(15, Ctrl.Name.Length - 15)
                ScadaOutputControlState(stt) = Ctrl
            End If
        Next

        For Each Ctrl As Control In Me.Panel_Output_2.Controls
            If Ctrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim stt As String = Ctrl.Name.Substring(15, Ctrl.Name.Length - 15)
                ScadaOutputControlArry(stt) = Ctrl

            ElseIf Ctrl.Name.Contains("Lbl_Output_stt_") Then
                Dim stt As String = Ctrl.Name.Substring(15, Ctrl.Name.Length - 15)
                ScadaOutputControlState(stt) = Ctrl
            End If
        Next

        For Each Ctrl As Control In Me.Panel_Output_3.Controls
            If Ctrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim stt As String = Ctrl.Name.Substring(15, Ctrl.Name.Length - 15)
                ScadaOutputControlArry(stt) = Ctrl

            ElseIf Ctrl.Name.Contains("Lbl_Output_stt_") Then
                Dim stt As String = Ctrl.Name.Substring(15, Ctrl.Name.Length - 15)
                ScadaOutputControlState(stt) = Ctrl
            End If
        Next

        ' Device output i (0 to 39) is shown in slot i+1. Its function text is looked up through
        ' OutCnfgPar, and its state text and colour through DigOUTSts.
        For iIndx As Integer = 0 To 39
            ScadaOutputControlArry(iIndx + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(iIndx))
            ScadaOutputControlState(iIndx + 1).Text = ExtDigOut_State_String(DigOUTSts(iIndx))
            ScadaOutputControlState(iIndx + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(iIndx))
        Next


    End Sub

#End Region

End Class
End Namespace
