' Reads the device's newest event records, drives the user output relays with their LED indicators
' and names, and writes counter values such as engine run hours and energy totals. Every device
' access is a SetMBVars call followed by a Glb_ read or write, with data passed through the shared
' MBVariable buffers, so each pair must stay together and in order. Event reads first select a
' 64-event page through register 0x2007 and then read 32-register event slots from 0xC00. Most
' button handlers do no I/O themselves: they store an index, or a counter address and value, in
' fields and raise RequestPending with a RequestType code (17 for outputs, 13 for counters).
' Counter writes unlock the device, stage the 32-bit value at 0xC00 as low word then high word,
' and then write 0xAAAA to the counter's own register.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Environment

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Output number parsed from the clicked button's name by btnUserOutputClick and used later by
    ''' UploadUserOutputs; it keeps its value between clicks.
    ''' </summary>
    Private btnClckUserOutputsIdx As Integer
    ''' <summary>
    ''' One-based index of the newest stored event, read from register 11169; zero means no events
    ''' are stored.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Receives raw event words copied from MBRdRegBuf, oldest event first. It has no size in this
    ''' declaration, so it must be sized before GetLastTenEvent runs, or the copy throws and the
    ''' function returns 0.
    ''' </summary>
    Public EvntReadBuf() As UShort
    ''' <summary>
    ''' Number of events the last successful GetLastTenEvent pass placed in EvntReadBuf, at most 10.
    ''' </summary>
    Public RdEvntNum As UShort
    ''' <summary>
    ''' Job code for the code that services RequestPending; this file sets 17 for a user output
    ''' command and 13 for a counter write.
    ''' </summary>
    Public RequestType As Integer

    ''' <summary>
    ''' Target register and value of a counter write queued by the counter buttons, kept here until
    ''' the RequestType 13 job is served; a second click before then overwrites both.
    ''' </summary>
    Private CounterSetAddr As UShort
    Private CounterSetVal As UInt32

    ''' <summary>
    ''' Bit n-1 belongs to output n. Only UserOutputs_ReadFromDevice refreshes it, and
    ''' SetUserOutputs chooses the word it writes from it.
    ''' </summary>
    Public GlobalUserOutputState As UShort   ' it holds the state of the User Outputs

    ''' <summary>
    ''' Fetches up to the ten newest events into EvntReadBuf. It returns 1 on success, the failing
    ''' Modbus status otherwise, or 0 on an exception. Each event takes 32 registers from 0xC00, as
    ''' the 32-register address step and the 32-word offset in the two-page case show. When the
    ''' newest page holds fewer than ten events and an earlier page exists, the tail of the previous
    ''' page is read first and the newest page is appended after it.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte
        Dim ret As Byte
        Dim retBuff As Byte
        Dim PageRows As Integer
        Dim PageNum As Byte
        Dim AbsIx As UShort
        Dim AbsIxPg As UShort
        Dim RegIx As Byte
        Dim RegNum As Byte
        Dim RegPage As UShort
        Dim IxLck As Integer
        Dim IxTotLcked As Integer
        Dim RetLevel As Byte
        Try
            retBuff = 0
            'check if event 1
            SetMBVars(11169, 1, 1)
            retBuff = Glb_ReadHoldingRegister()
            ' If the index read fails, its status is returned and no page is selected.
            If retBuff = 1 Then
                LastEventIx = MBRdRegBuf(0)
            Else
                ret = retBuff
                Exit Try
            End If


            If LastEventIx > 0 Then

                PageRows = 10

                PageNum = 0     ' page index
                AbsIxPg = 0  'index starting from 0
                AbsIx = 0    'index starting from 0
                RegPage = 0
                RegNum = 0
                RegIx = 0
                ' Splits the one-based index into a page and a zero-based slot. Example:
                ' LastEventIx 67 gives page 1, slot 2, so three events sit on page 1.
                PageNum = (LastEventIx - 1) \ 64
                AbsIxPg = (LastEventIx - 1) Mod 64
                RdEvntNum = 0
                ' RetLevel is a two-bit case code. Value 2 means an earlier page exists, and value
                ' 1 means the current page alone holds ten events. As a local Byte it starts at 0.
                If PageNum > 0 Then     'possible select events Page
                    RetLevel = (RetLevel Or 2)
                Else
                    RetLevel = (RetLevel And 253)
                End If

                If ((AbsIxPg + 1) >= PageRows) Then   'possible select events Page    PageRows
                    RetLevel = (RetLevel Or 1)
                Else
                    RetLevel = (RetLevel And 254)
                End If

                ' Case 0 is page 0 with fewer than ten events, so all of them are read. Case 2
                ' spans two pages. Cases 1 and 3 read the last ten events from the current page,
                ' whether or not earlier pages exist.
                Select Case RetLevel

                    Case 0
                        retBuff = SelectEvntPage(PageNum)

                        If retBuff = 1 Then
                            ' Pauses between the page-select write and the event read; the same
                            ' pause follows every page change below.
                            Delay100ms(2)
                            RegPage = &HC00US
                            RegNum = 32
                            ' Reads all AbsIxPg + 1 events of page 0 from slot 0, so fewer than
                            ' ten come back in this case.
                            RegIx = AbsIxPg + 1

                            SetMBVars(RegPage, RegNum, RegIx)
                            retBuff = Glb_ReadHoldingRegister()

                            If retBuff = 1 Then
                                ' MBRdRegBufIx is the number of words the read delivered; they are
                                ' copied starting at index 0.
                                For IxLck = 0 To MBVariable.MBRdRegBufIx - 1 Step 1
                                    EvntReadBuf(IxLck) = MBRdRegBuf(IxLck)
                                Next
                                RdEvntNum = RegIx    'read event number
                            Else     ' writing read event parameters failed
                                ret = retBuff
                                Exit Try
                            End If
                        Else    ' writing select page register failed
                            ret = retBuff
                            Exit Try
                        End If

                    Case 2   'possible select events Page 

                        ' Selects the previous page first, so the older events land at the start
                        ' of EvntReadBuf.
                        retBuff = SelectEvntPage(PageNum - 1)

                        If retBuff = 1 Then
                            Delay100ms(2)

                            ' Start slot on the previous page, chosen so that its tail plus the
                            ' current page make ten. Example: slot 2 gives AbsIx 64 - 7 = 57,
                            ' address 0xC00 + 32*57 = 0x1320, and RegIx 7 events.
                            AbsIx = 64 - (PageRows - (AbsIxPg + 1))

                            RegPage = &HC00US + (32 * AbsIx)
                            RegNum = 32
                            RegIx = (PageRows - AbsIxPg - 1)

                            SetMBVars(RegPage, RegNum, RegIx)
                            retBuff = Glb_ReadHoldingRegister()

                            If retBuff = 1 Then

                                For IxLck = 0 To MBVariable.MBRdRegBufIx - 1 Step 1
                                    EvntReadBuf(IxLck) = MBRdRegBuf(IxLck)
                                Next
                                RdEvntNum = RegIx    'read event number
                            Else ' writing read event parameters failed
                                ret = retBuff
                                Exit Try
                            End If

                            ' Switches back to the newest page for its remaining AbsIxPg + 1
                            ' events.
                            retBuff = SelectEvntPage(PageNum)

                            If retBuff = 1 Then
                                Delay100ms(2)

                                RegPage = &HC00US
                                RegNum = 32
                                RegIx = AbsIxPg + 1

                                SetMBVars(RegPage, RegNum, RegIx)
                                retBuff = Glb_ReadHoldingRegister()

                                If retBuff = 1 Then
                                    ' Appends after the words already copied. With 7 events from
                                    ' the previous page the offset is 224, and RdEvntNum becomes 7
                                    ' + 3 = 10.
                                    IxTotLcked = (PageRows - AbsIxPg - 1) * 32
                                    For IxLck = 0 To MBVariable.MBRdRegBufIx - 1 Step 1
                                        EvntReadBuf(IxLck + IxTotLcked) = MBRdRegBuf(IxLck)
                                    Next
                                    RdEvntNum = RdEvntNum + RegIx   'read event number
                                Else
                                    ret = retBuff
                                    Exit Try
                                End If

                            Else
                                ret = retBuff
                                Exit Try
                            End If

                        Else   ' writing select page register failed
                            ret = retBuff
                            Exit Try
                        End If

                    Case 1, 3

                        retBuff = SelectEvntPage(PageNum)

                        If retBuff = 1 Then
                            Delay100ms(2)

                            ' Last ten slots of the current page. Example: LastEventIx 20 gives
                            ' slot 19, AbsIx 10, address 0xC00 + 320 = 0xD40, and slots 10 to 19.
                            AbsIx = AbsIxPg - PageRows + 1
                            RegPage = &HC00US + (32 * AbsIx)
                            RegNum = 32
                            RegIx = PageRows

                            SetMBVars(RegPage, RegNum, RegIx)
                            retBuff = Glb_ReadHoldingRegister()

                            If retBuff = 1 Then

                                For IxLck = 0 To MBVariable.MBRdRegBufIx - 1 Step 1
                                    EvntReadBuf(IxLck) = MBRdRegBuf(IxLck)
                                Next
                                RdEvntNum = RegIx   'read event number
                            Else  ' writing read event parameters failed
                                ret = retBuff
                                Exit Try
                            End If
                        Else
                            ret = retBuff
                            Exit Try
                        End If


                End Select

            Else
                ' With no events stored, the status of the index read (1) is returned, and
                ' EvntReadBuf and RdEvntNum stay as they were.
                ret = retBuff
                Exit Try
            End If

            ret = retBuff

        Catch ex As Exception
            ' Any exception returns 0, including a copy past the end of EvntReadBuf.
            ret = 0
        End Try

        Return ret

    End Function


    ''' <summary>
    ''' Writes the page number to register 0x2007 and returns the write status, or 0 on an
    ''' exception. GetLastTenEvent calls it before each read of event slots at 0xC00.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Dim ret As Byte

        Try

            Dim RetBuff As Byte
            RetBuff = 0

            SetMBVars(&H2007US, 1, 1)    ' select event page number
            MBVariable.MBRegisterDataVar = PageNum
            RetBuff = Glb_WriteSingleRegister()

            ret = RetBuff

        Catch ex As Exception
            ret = 0
        End Try

        Return ret
    End Function

    '--------------------------------------------------------------
    ' Set dry user output state
    '--------------------------------------------------------------
    Private Sub Btn_UserOutputs_Click(sender As Object, e As EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_4.Click, Btn_UserOutputs_3.Click, Btn_UserOutputs_2.Click
        Try
            ' sender is converted to Button on this call, so a sender that is not a button lands
            ' in the Catch, which clears both pending flags.
            btnUserOutputClick(sender)
        Catch ex As Exception
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Writes one command word to register 0x2009 for a one-based output number. The word is the
    ''' number itself, with bit 15 added when the output's bit in GlobalUserOutputState is set.
    ''' Example: index 3 with state 0x0004 writes 0x8003, and with state 0x0000 it writes 0x0003.
    ''' The word therefore depends on the last read-back, and a failed write or an exception passes
    ''' without any notice.
    ''' </summary>
    Public Sub SetUserOutputs(ByVal index As Integer)
        Dim ErCde As Integer
        Dim usTemp As UShort
        Dim nDecVal As Integer
        Dim mask As Integer
        Try
            nDecVal = (GlobalUserOutputState And (1 << (index - 1)))
            usTemp = Convert.ToUInt16(index)     'convert # out put to be set
            If nDecVal > 0 Then     'extract its bin value
                usTemp = usTemp Or &H8000US      'clear it
            Else
                usTemp = usTemp Or &H0US      'set its output as inactive
            End If

            ErCde = 0
            MBVariable.MBRegisterDataVar = usTemp
            SetMBVars(&H2009US, 1, 1)
            ErCde = Glb_WriteSingleRegister()   'write to register
            If ErCde = 1 Then
                mask = 0      'output has been set
            Else
                Exit Try
            End If
        Catch ex As Exception
        End Try

    End Sub

    '--------------------------------------------------------------------------------------
    ' Auxiliary module that updates the user output names
    '--------------------------------------------------------------------------------------
    Public Sub Update_UserOutputsNames(ByVal sender As Object, ByVal e As EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click, lbl_UserOutputs_4.Click

        ' Clicking any of the four labels reloads their text from the settings.
        Try
            UserOutputsLabel_updateNames()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Copies the stored names into the four labels; it runs after a rename and on a label click.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
        lbl_UserOutputs_4.Text = My.Settings.UserRelay4
    End Sub

    '--------------------------------------------------------------------------------------
    ' Read the user output status from the device
    '--------------------------------------------------------------------------------------
    Public Sub UserOutputs_ReadFromDevice()
        Dim RegVal As Short
        Dim scanData As UShort
        Dim i As Integer

        Try
            SetMBVars(&H2D10US, 1, 1) 'register 33048- User Bin Outputs Read Back. Bit 15:0 :Settable User Outputs 16:1. 0: inactive, 1: active
            RegVal = Glb_ReadHoldingRegister()

            ' RegVal is the read status, not the register value; the value comes from
            ' MBRdRegBuf(0). On a failed read, GlobalUserOutputState and the LEDs keep their old
            ' state.
            If RegVal > 0 Then
                scanData = MBVariable.MBRdRegBuf(0)
                GlobalUserOutputState = MBVariable.MBRdRegBuf(0)
                ' Bit i drives the picture box PctBx_UserOutputs_(i+1). The lookup simply skips
                ' boxes that are not in TblLayout_UserOutputs.
                For i = 0 To 15 Step 1
                    If (scanData >> (i Mod 16)) And (&H1US) Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", i + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", i + 1, 0)
                    End If
                Next

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Finds the control in TblLayout_UserOutputs whose name is exactly type plus index and sets
    ''' its LED. The exact compare stops PctBx_UserOutputs_1 from matching _10 through _16. Only the
    ''' first match is changed, and no match changes nothing.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        Dim ctrls As Control
        Dim uout As String
        Dim selctn As String

        For Each ctrls In Me.TblLayout_UserOutputs.Controls
            If ctrls.Name.ToString.Contains(type) Then     'look for type
                uout = type & index.ToString              'Lookup the name of the selected Aux-Relays
                selctn = ctrls.Name.ToString

                If uout = selctn Then
                    Set_UserOutputsState(state, ctrls)
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any positive state shows the lit LED image; zero or a negative state shows the unlit one.
    ''' </summary>
    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As System.Windows.Forms.Control)
        Try
            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If

        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    Private Sub UserOutputs_SetLabelNames(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick
        Dim LbClck As Control
        Dim LabelName As String
        Dim LabelIxS As String
        Dim LabelIx As Integer = 0

        Try
            LbClck = DirectCast(sender, Control)

            ' The prefix lbl_UserOutputs_ is 16 characters long, so the rest of the name is the
            ' output number. A rest that is not numeric leaves LabelIx at 0, which matches no
            ' case.
            If LbClck.Name.Length > 16 Then
                LabelIxS = LbClck.Name.ToString.Substring(16, LbClck.Name.ToString.Length - 16)   'just retrieve the label number
                LabelIx = 0
                Integer.TryParse(LabelIxS, LabelIx)

                ' --- INPUTBOX START
                LabelName = InputBox(languageDict("UserOutputName"), "Rainbow Plus", "")
                If String.IsNullOrEmpty(LabelName) Then Exit Try

                ' Cancelling InputBox returns an empty string, and then nothing is stored. Names
                ' 5 to 16 are stored, but UserOutputsLabel_updateNames shows only 1 to 4.
                Select Case LabelIx
                    Case 1
                        My.Settings.UserRelay1 = LabelName
                    Case 2
                        My.Settings.UserRelay2 = LabelName
                    Case 3
                        My.Settings.UserRelay3 = LabelName
                    Case 4
                        My.Settings.UserRelay4 = LabelName
                    Case 5
                        My.Settings.UserRelay5 = LabelName
                    Case 6
                        My.Settings.UserRelay6 = LabelName
                    Case 7
                        My.Settings.UserRelay7 = LabelName
                    Case 8
                        My.Settings.UserRelay8 = LabelName
                    Case 9
                        My.Settings.UserRelay9 = LabelName
                    Case 10
                        My.Settings.UserRelay10 = LabelName
                    Case 11
                        My.Settings.UserRelay11 = LabelName
                    Case 12
                        My.Settings.UserRelay12 = LabelName
                    Case 13
                        My.Settings.UserRelay13 = LabelName
                    Case 14
                        My.Settings.UserRelay14 = LabelName
                    Case 15
                        My.Settings.UserRelay15 = LabelName
                    Case 16
                        My.Settings.UserRelay16 = LabelName
                End Select
            End If
            ' The labels are refreshed even when the name was too short, but not after an empty
            ' entry, which exits the Try first.
            UserOutputsLabel_updateNames()
        Catch ex As Exception
        End Try

    End Sub

    '---------------------------------------------------------------------------------
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Dim LastNumb As String
        Dim LastNum As Integer

        Try
            ' Btn_UserOutputs_ is also 16 characters long. Everything after it is taken, so
            ' two-digit numbers parse too. With a shorter name the previous index stays in
            ' btnClckUserOutputsIdx, and the request is still raised.
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                LastNumb = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)   'just retrieve the last digit
                LastNum = 0
                Integer.TryParse(LastNumb, LastNum)
                btnClckUserOutputsIdx = LastNum
            End If

            ' No device write happens here. RequestType 17 with both flags set leaves the job to
            ' the code that services pending requests.
            RequestType = 17
            RequestPending = True
            FastRqstRspns = True

        Catch ex As Exception
            RequestPending = False
            FastRqstRspns = False
        End Try

    End Sub

    ''' <summary>
    ''' Sends the command for the stored output only while ConnectStatus is true; otherwise it does
    ''' nothing.
    ''' </summary>
    Private Sub UploadUserOutputs()

        Try

            If ConnectStatus Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If

        Catch ex As Exception
        End Try

    End Sub

    '------------------------------------------------------------
    ' created 03022014
    '------------------------------------------------------------
    Private Sub UploadLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLogoToolStripMenuItem.Click
        ' The form is kept in MBVariable.FrmLogo and shown modally, so this handler returns only
        ' after the form closes.
        MBVariable.FrmLogo = New frmLogo       'creates form instance
        MBVariable.FrmLogo.ShowDialog()
    End Sub

    '------------------------------------------------------------------------------------
    ' Created : 04092014
    '------------------------------------------------------------------------------------
    ''' <summary>
    ''' uinsigned uint32
    ''' </summary>
    Private Sub btn_EngineRunHours_write_Click(sender As Object, e As EventArgs) Handles btn_EngineRunHours_write.Click
        Dim WrVal As String
        Dim WrUint As UInt32 = 0

        Try
            ' Unlike the counter buttons below, this writes to the device at once instead of
            ' queuing a request. The input must pass IsNumeric and then IsUint32, and each outcome
            ' shows its own message key.
            WrVal = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus", "")
            If IsNumeric(WrVal) Then
                If IsUint32(WrVal) Then
                    UInt32.TryParse(WrVal, WrUint)
                    If WriteEngineRunHoursUint32(WrUint) Then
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

    Private Sub Btn_SetMainsTotalKWh_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Dim WrVal As String
        Dim WrUint As UInt32 = 0

        Try
            ' Queues a write for register 0x2013. The value, range-checked with IsUShort but
            ' parsed as UInt32, goes into CounterSetVal with the address into CounterSetAddr, and
            ' then RequestType 13 is raised. The five handlers that follow differ only in prompt
            ' and register.
            WrVal = InputBox(languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus", "")
            If IsNumeric(WrVal) Then
                If IsUShort(WrVal) Then
                    UInt32.TryParse(WrVal, WrUint)
                    CounterSetVal = WrUint
                    CounterSetAddr = &H2013US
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
        Dim WrVal As String
        Dim WrUint As UInt32 = 0

        Try
            WrVal = InputBox(languageDict("SetMainsTotalKVArh(Ind)") & " :", "Rainbow Plus", "")
            If IsNumeric(WrVal) Then
                If IsUShort(WrVal) Then
                    UInt32.TryParse(WrVal, WrUint)
                    CounterSetVal = WrUint
                    ' Same queued counter write, to register 0x2014.
                    CounterSetAddr = &H2014US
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
        Dim WrVal As String
        Dim WrUint As UInt32 = 0

        Try
            WrVal = InputBox(languageDict("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus", "")
            If IsNumeric(WrVal) Then
                If IsUShort(WrVal) Then
                    UInt32.TryParse(WrVal, WrUint)
                    CounterSetVal = WrUint
                    ' Same queued counter write, to register 0x2015.
                    CounterSetAddr = &H2015US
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
        Dim WrVal As String
        Dim WrUint As UInt32 = 0

        Try
            WrVal = InputBox(languageDict("SetExportedKWh") & " :", "Rainbow Plus", "")
            If IsNumeric(WrVal) Then
                If IsUShort(WrVal) Then
                    UInt32.TryParse(WrVal, WrUint)
                    CounterSetVal = WrUint
                    ' Same queued counter write, to register 0x2016.
                    CounterSetAddr = &H2016US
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
        Dim WrVal As String
        Dim WrUint As UInt32 = 0

        Try
            WrVal = InputBox(languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus", "")
            If IsNumeric(WrVal) Then
                If IsUShort(WrVal) Then
                    UInt32.TryParse(WrVal, WrUint)
                    CounterSetVal = WrUint
                    ' Same queued counter write, to register 0x2017.
                    CounterSetAddr = &H2017US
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


    Private Sub Btn_SetFuelConsumption_Click(sender As Object, e As EventArgs) Handles Btn_SetFuelConsumption.Click
        Dim WrVal As String
        Dim WrUint As UInt32 = 0

        Try
            WrVal = InputBox(languageDict("SetFuelConsumptionCnt") & " :", "Rainbow Plus", "")
            If IsNumeric(WrVal) Then
                If IsUShort(WrVal) Then
                    UInt32.TryParse(WrVal, WrUint)
                    CounterSetVal = WrUint
                    ' Same queued counter write, to register 0x2019; errors are shown with
                    ' MessageBox and an error icon.
                    CounterSetAddr = &H2019US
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


    '----------------------------------------------------------------------------------------
    ' Created: 09092014
    '----------------------------------------------------------------------------------------
    Private Function WriteMainsCounters(ByVal Addr As UShort, ByVal value As UInt32) As Boolean
        ' Writes a 32-bit counter in three steps that must stay in this order: unlock the
        ' configuration password, stage the value in two registers at 0xC00, then write the marker
        ' 0xAAAA to the counter's register Addr. It returns True only if all three steps succeed.
        ' It has no Try, so exceptions reach the caller.
        Dim RetBuff As Integer

        RetBuff = UnLockDevCnfgWrPassWord()
        If RetBuff = 1 Then

            ' Low word goes to MBWrRegBuf(0) and high word to MBWrRegBuf(1). Example: 70000 =
            ' 0x00011170 gives 0x1170 and 0x0001.
            MBVariable.MBWrRegBuf(1) = (value >> 16) And &HFFFFUL
            MBVariable.MBWrRegBuf(0) = value And &HFFFFUL
            SetMBVars(&HC00US, 2, 1)
            RetBuff = Glb_WriteMultiRegister()
            If RetBuff = 1 Then

                'store value into this reg
                MBVariable.MBRegisterDataVar = &HAAAAUS     'whatever value
                SetMBVars(Addr, 1, 1)
                ' The marker write counts any positive status as success, while the earlier steps
                ' require exactly 1.
                If Glb_WriteSingleRegister() > 0 Then
                    Return True
                Else
                    'Pswd Locked ... need to reselect a valid password ?
                    Return False
                End If
            Else
                'Addr To write invalid range ?
                Return False
            End If
        Else
            Return False
        End If

    End Function

    '----------------------------------------------------------------------------------------
    ' Created: 04092014
    '----------------------------------------------------------------------------------------
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        ' Uses the same unlock, stage and marker sequence as WriteMainsCounters, with the marker
        ' written to 0x2018. Any exception returns False.
        Dim RetBuff As Integer

        Try

            RetBuff = UnLockDevCnfgWrPassWord()
            If RetBuff = 1 Then

                MBVariable.MBWrRegBuf(1) = (Hours >> 16) And &HFFFFUL
                MBVariable.MBWrRegBuf(0) = Hours And &HFFFFUL
                SetMBVars(&HC00US, 2, 1)
                RetBuff = Glb_WriteMultiRegister()
                If RetBuff = 1 Then

                    'store value into this reg to keep engine run
                    MBVariable.MBRegisterDataVar = &HAAAAUS     'whatever value
                    SetMBVars(&H2018US, 1, 1)
                    If Glb_WriteSingleRegister() > 0 Then
                        Return True
                    Else
                        'Pswd Locked ... need to reselect a valid password ?
                        Return False
                    End If
                Else
                    'Addr To write invalid range ?
                    Return False
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean

        Try
            ' Writes a 16-bit hours value straight to register 0x2005, with no unlock step and no
            ' staging at 0xC00, so values above 65535 cannot be passed.
            MBVariable.MBRegisterDataVar = Hours
            SetMBVars(&H2005US, 1, 1)
            If MBVariable.Glb_WriteSingleRegister() > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
End Namespace
