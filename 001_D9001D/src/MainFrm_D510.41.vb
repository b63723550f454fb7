' A partial main form that reads the device's ten most recent events, shows and drives sixteen
' user outputs, lets the user rename those outputs, and sets device counters. All device traffic
' goes through MBVariable: SetMBVars loads an address and two counts, then a Glb_ read or write
' call does the exchange, and a result of 1 is success. Output buttons and most counter buttons do
' not touch the device themselves. They record the request in RequestType, RequestPending,
' btnClckUserOutputsIdx or CounterSetAddr and CounterSetVal, and set MBVariable.FastRqstRspns for
' the code that serves the request. GlobalUserOutputState links reading and writing:
' UserOutputs_ReadFromDevice fills it, and SetUserOutputs builds its write from it, so a read
' should come before a write.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the PctBx_UserOutputs_N picture boxes. SelectUserOutputsControls finds them by name
    ''' among this panel's direct children.
    ''' </summary>
    Friend WithEvents TblLayout_UserOutputs As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Label N shows the name kept in My.Settings.UserRelayN. UserOutputs_SetLabelNames gets the
    ''' number N from the text after the 16-character prefix of the control name.
    ''' </summary>
    Friend WithEvents lbl_UserOutputs_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_4 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_5 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_6 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_7 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_8 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_9 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_10 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_11 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_12 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_13 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_14 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_15 As System.Windows.Forms.Label
    Friend WithEvents lbl_UserOutputs_16 As System.Windows.Forms.Label

    ''' <summary>
    ''' The 1-based output number parsed from the last clicked output button, which
    ''' UploadUserOutputs later sends. It keeps its old value when a button name is too short to
    ''' parse.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer
    ''' <summary>
    ''' Set to True by the click handlers to queue a request, and set back to False when a click
    ''' handler throws so that no half-built request stays queued.
    ''' </summary>
    Public RequestPending As Boolean
    ''' <summary>
    ''' &amp;H11 marks a user output write and &amp;HD a counter write, whose target is held in
    ''' CounterSetAddr and CounterSetVal.
    ''' </summary>
    Public RequestType As Integer
    ''' <summary>
    ''' The register that a queued &amp;HD request targets. It is one of &amp;H2013 to &amp;H2017 or
    ''' &amp;H2019, set by the counter buttons.
    ''' </summary>
    Private CounterSetAddr As UShort
    Private CounterSetVal As UInt32
    ''' <summary>
    ''' The last output bitmask read from register &amp;H2D1C, where bit N-1 is output N.
    ''' SetUserOutputs reads it to decide bit 15 of its write.
    ''' </summary>
    Public GlobalUserOutputState As UShort

    ''' <summary>
    ''' Reads the device's last-event index, then fills EvntReadBuf with up to ten events and sets
    ''' RdEvntNum to how many were read. Events sit 64 to a page, and each takes &amp;H20 registers
    ''' from base &amp;HC00 in the selected page. Returns 1 on success, the failing call's code on a
    ''' device error, or 0 on an exception.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte

        Try

            Dim retVal As Byte = 0

            ' Register 11169 holds LastEventIx, a 1-based count of the newest event. Every later
            ' step depends on it, so a failed read returns at once.
            MBVariable.SetMBVars(11169, 1, 1)
            retVal = MBVariable.Glb_ReadHoldingRegister
            If retVal = CByte(1) Then
                LastEventIx = MBVariable.MBRdRegBuf(0)
            Else
                Return retVal
            End If

            ' When LastEventIx is 0, the success code of the index read is returned and RdEvntNum
            ' and EvntReadBuf are left as they were.
            If LastEventIx > 0 Then

                Dim FirstEventPage As Byte = 0
                Dim SecondEventPage As Byte = 0

                Dim FirstEventIndex As UShort = 0
                Dim SecondEventIndex As UShort = 0

                Dim EventSelect As UShort = 0
                Dim RegValue As Byte = 0
                Dim retrivedData As Byte = 0

                Dim retByte As Byte = 0
                Dim loopCntr As Integer
                Dim topEventIndex As Integer = 10
                Dim retEvntNum As UShort

                ' Splits the 1-based index into a page and a 0-based slot. For example,
                ' LastEventIx 68 gives 67, so page 1 and slot 3.
                FirstEventPage = ((LastEventIx - 1) \ 64)
                FirstEventIndex = ((LastEventIx - 1) Mod 64)

                RdEvntNum = 0

                ' Bit 1 of retByte means an earlier page exists. retByte starts at 0, so the And
                ' branches leave it unchanged.
                If FirstEventPage > 0 Then
                    retByte = retByte Or &H2
                Else
                    retByte = retByte And &HFD
                End If

                ' Bit 0 means the current page alone holds at least ten events, so slots
                ' FirstEventIndex-9 to FirstEventIndex are enough.
                If (FirstEventIndex + 1) >= topEventIndex Then
                    retByte = retByte Or &H1
                Else
                    retByte = retByte And &HFE
                End If

                Select Case retByte

                    ' Page 0 with fewer than ten events: reads all FirstEventIndex+1 events from
                    ' slot 0. For example, LastEventIx 4 reads four events.
                    Case &H0
                        retVal = SelectEvntPage(FirstEventPage)
                        If retVal = CByte(1) Then

                            ' Every branch puts Delay100ms(2) between the page-select write and
                            ' the event read.
                            Delay100ms(2)

                            EventSelect = &HC00
                            RegValue = &H20
                            retrivedData = FirstEventIndex + 1

                            MBVariable.SetMBVars(EventSelect, RegValue, retrivedData)
                            retVal = MBVariable.Glb_ReadHoldingRegister

                            If retVal = CByte(1) Then
                                For loopCntr = 0 To (MBVariable.MBRdRegBufIx - 1)
                                    EvntReadBuf(loopCntr) = MBVariable.MBRdRegBuf(loopCntr)
                                Next
                                RdEvntNum = retrivedData
                            Else
                                Return retVal
                            End If
                        Else
                            Return retVal
                        End If

                    ' A later page with fewer than ten events in it: the older events come from
                    ' the tail of the previous page, and the rest from the start of the current
                    ' page. FirstEventPage is at least 1 here, so the Byte subtraction cannot go
                    ' below zero.
                    Case &H2
                        retVal = SelectEvntPage(FirstEventPage - 1)
                        If retVal = CByte(1) Then

                            Delay100ms(2)

                            ' With LastEventIx 68 (slot 3): 10-4 = 6 older events are needed, so
                            ' the read starts at slot 64-6 = 58 and covers slots 58 to 63 of page
                            ' 0.
                            SecondEventIndex = 64 - (topEventIndex - (FirstEventIndex + 1))
                            EventSelect = &HC00 + (&H20 * SecondEventIndex)
                            RegValue = &H20
                            retrivedData = topEventIndex - FirstEventIndex - 1

                            MBVariable.SetMBVars(EventSelect, RegValue, retrivedData)
                            retVal = MBVariable.Glb_ReadHoldingRegister

                            If retVal = CByte(1) Then
                                For loopCntr = 0 To (MBVariable.MBRdRegBufIx - 1)
                                    EvntReadBuf(loopCntr) = MBVariable.MBRdRegBuf(loopCntr)
                                Next
                                RdEvntNum = retrivedData
                            Else
                                Return retVal
                            End If
                            ' Switches back to the current page for the newest events. They are
                            ' read second but stored after the older ones, so EvntReadBuf runs
                            ' from oldest to newest.
                            retVal = SelectEvntPage(FirstEventPage)
                            If retVal = CByte(1) Then

                                Delay100ms(2)

                                EventSelect = &HC00
                                RegValue = &H20
                                retrivedData = FirstEventIndex + 1

                                MBVariable.SetMBVars(EventSelect, RegValue, retrivedData)
                                retVal = MBVariable.Glb_ReadHoldingRegister

                                If retVal = CByte(1) Then
                                    Dim idxOffset As Integer
                                    ' Skips past the registers the older events used. In the
                                    ' example this is 6 * &H20 = 192 words, and the four events
                                    ' from slots 0 to 3 then bring RdEvntNum to 10.
                                    idxOffset = (topEventIndex - FirstEventIndex - 1)
                                    idxOffset = idxOffset * &H20
                                    For loopCntr = 0 To (MBVariable.MBRdRegBufIx - 1)
                                        EvntReadBuf(loopCntr + idxOffset) = MBVariable.MBRdRegBuf(loopCntr)
                                    Next
                                    RdEvntNum = RdEvntNum + retrivedData
                                Else
                                    Return retVal
                                End If

                            Else
                                Return retVal
                            End If

                        Else
                            Return retVal
                        End If

                    ' Ten or more events in the current page, whatever the page number: reads
                    ' exactly ten, ending at the newest. For example, slot 24 reads slots 15 to
                    ' 24.
                    Case &H1, &H3
                        retVal = SelectEvntPage(FirstEventPage)
                        If retVal = CByte(1) Then

                            Delay100ms(2)

                            SecondEventIndex = FirstEventIndex - topEventIndex + 1
                            EventSelect = &HC00 + (&H20 * SecondEventIndex)
                            RegValue = &H20
                            retrivedData = topEventIndex

                            MBVariable.SetMBVars(EventSelect, RegValue, retrivedData)
                            retVal = MBVariable.Glb_ReadHoldingRegister

                            If retVal = CByte(1) Then
                                For loopCntr = 0 To (MBVariable.MBRdRegBufIx - 1)
                                    EvntReadBuf(loopCntr) = MBVariable.MBRdRegBuf(loopCntr)
                                Next
                                RdEvntNum = retrivedData
                            Else
                                Return retVal
                            End If
                        Else
                            Return retVal
                        End If

                End Select

            Else
                Return retVal
            End If

            Return retVal


        Catch ex As Exception
            ' The message box sits inside If (False), so failures show nothing and the 0 return is
            ' the only sign.
            If (False) Then
                MsgBox("GetLastTenEvent() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return CByte(0)
        End Try
    End Function

    ''' <summary>
    ''' Writes the page number to register &amp;H2007, which chooses the page that later reads at
    ''' &amp;HC00 address. Returns the write result, or 0 on an exception.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        Try

            Dim retVal As Byte = 0

            MBVariable.SetMBVars(&H2007, 1, 1)
            MBVariable.MBRegisterDataVar = PageNum
            retVal = MBVariable.Glb_WriteSingleRegister()

            Return retVal

        Catch ex As Exception
            If (False) Then
                MsgBox("SelectEvntPage() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return CByte(0)
        End Try
    End Function

    ''' <summary>
    ''' A single handler serves all sixteen output buttons and passes the clicked button on.
    ''' Clearing the request flags on an exception keeps a partly set request from being served.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_3.Click,
        Btn_UserOutputs_4.Click, Btn_UserOutputs_5.Click, Btn_UserOutputs_6.Click, Btn_UserOutputs_7.Click, Btn_UserOutputs_8.Click, Btn_UserOutputs_9.Click, Btn_UserOutputs_10.Click,
        Btn_UserOutputs_11.Click, Btn_UserOutputs_12.Click, Btn_UserOutputs_13.Click, Btn_UserOutputs_14.Click, Btn_UserOutputs_15.Click, Btn_UserOutputs_16.Click
        Try
            btnUserOutputClick(CType(sender, Button))
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("Btn_UserOutputs_Click() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            RequestPending = False
            MBVariable.FastRqstRspns = False

        End Try
    End Sub

    ''' <summary>
    ''' Writes the output number to register 8201, with bit 15 set when that output's bit is set in
    ''' GlobalUserOutputState from the last read. For example, index 3 with state &amp;H0004 sends
    ''' &amp;H8003, and with state &amp;H0000 sends 3. The method returns nothing and swallows
    ''' exceptions, so the caller cannot see whether the write succeeded.
    ''' </summary>
    Public Sub SetUserOutputs(ByVal index As Integer)
        Try

            ' index is 1-based: output 1 tests bit 0.
            Dim state As Integer = (Me.GlobalUserOutputState) And (CInt(&H1) << (index - 1))
            Dim value As UShort = CType(index, UShort)

            If state > 0 Then
                value = value Or &H8000
            Else
                value = value Or &H0
            End If

            Dim retVal As Integer = 0

            MBVariable.MBRegisterDataVar = value
            MBVariable.SetMBVars(8201, 1, 1)
            retVal = MBVariable.Glb_WriteSingleRegister()

            If retVal = CInt(1) Then
                Dim dummyVal As Integer = 0
            End If
        Catch ex As Exception
            If (False) Then
                MsgBox("SetUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Has an event-handler signature but no Handles clause, so it runs only where it is attached
    ''' as a handler. It refreshes the label names.
    ''' </summary>
    Public Sub Update_UserOutputsNames(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If (False) Then MsgBox("Update_UserOutputsNames() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the sixteen stored names into the labels. Setting N always goes to label N.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        Me.lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        Me.lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        Me.lbl_UserOutputs_3.Text = My.Settings.UserRelay3
        Me.lbl_UserOutputs_4.Text = My.Settings.UserRelay4
        Me.lbl_UserOutputs_5.Text = My.Settings.UserRelay5
        Me.lbl_UserOutputs_6.Text = My.Settings.UserRelay6
        Me.lbl_UserOutputs_7.Text = My.Settings.UserRelay7
        Me.lbl_UserOutputs_8.Text = My.Settings.UserRelay8
        Me.lbl_UserOutputs_9.Text = My.Settings.UserRelay9
        Me.lbl_UserOutputs_10.Text = My.Settings.UserRelay10
        Me.lbl_UserOutputs_11.Text = My.Settings.UserRelay11
        Me.lbl_UserOutputs_12.Text = My.Settings.UserRelay12
        Me.lbl_UserOutputs_13.Text = My.Settings.UserRelay13
        Me.lbl_UserOutputs_14.Text = My.Settings.UserRelay14
        Me.lbl_UserOutputs_15.Text = My.Settings.UserRelay15
        Me.lbl_UserOutputs_16.Text = My.Settings.UserRelay16
    End Sub

    ''' <summary>
    ''' Reads the output bitmask from register &amp;H2D1C, keeps it in GlobalUserOutputState for
    ''' SetUserOutputs, and lights one indicator per bit. For example, &amp;H0005 turns on
    ''' indicators 1 and 3 and turns the other fourteen off.
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()
        Try
            Dim retVal As Short
            Dim userIndex As Integer
            Dim readVal As UShort

            MBVariable.SetMBVars(&H2D1C, 1, 1)
            retVal = MBVariable.Glb_ReadHoldingRegister()
            ' On a failed read, the stored state and the indicators are left unchanged.
            If retVal > 0 Then
                readVal = MBVariable.MBRdRegBuf(0)
                Me.GlobalUserOutputState = MBVariable.MBRdRegBuf(0)
                For userIndex = 0 To 15
                    If ((readVal >> (userIndex And &HF)) And &H1) > 0 Then
                        Me.SelectUserOutputsControls("PctBx_UserOutputs_", userIndex + 1, &H1)
                    Else
                        Me.SelectUserOutputsControls("PctBx_UserOutputs_", userIndex + 1, &H0)
                    End If
                Next
            End If

        Catch ex As Exception
            If (False) Then
                MsgBox("UserOutputs_ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Finds the control whose name is exactly type followed by index and sets its image from
    ''' state. If no control matches, nothing happens.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)

        For Each ctrl As Control In Me.TblLayout_UserOutputs.Controls

            If ctrl.Name.ToString().Contains(type) Then
                Dim nameMatch As String = type & index.ToString()
                Dim nameGiven As String = ctrl.Name.ToString()
                ' The exact comparison is needed because "PctBx_UserOutputs_1" is also contained
                ' in the names of indicators 10 to 16.
                If nameMatch = nameGiven Then
                    Call Set_UserOutputsState(state, ctrl)
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any State above 0 shows the on image, and 0 or a negative value shows the off image.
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
                MsgBox("Set_UserOutputsState() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Mouse handler for the labels with no Handles clause. It asks for a new name and saves it to
    ''' the setting whose number follows the 16-character "lbl_UserOutputs_" prefix, so
    ''' "lbl_UserOutputs_12" updates UserRelay12.
    ''' </summary>
    Private Sub UserOutputs_SetLabelNames(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim lbl As Control = DirectCast(sender, Control)
            If (lbl.Name.Length > 16) Then
                Dim valInString As String = lbl.Name.ToString.Substring(16, lbl.Name.ToString.Length - 16)
                Dim uoIdx As Integer = 0
                ' If the suffix does not parse, uoIdx stays 0, no Case matches and no setting
                ' changes.
                Integer.TryParse(valInString, uoIdx)
                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                Dim inputName As String = InputBox(MainControlModule.languageDict("UserOutputName"), "Rainbow Plus")
                ' Exit Try also skips the label refresh below, so the labels keep their old text.
                If String.IsNullOrEmpty(inputName) Then Exit Try
                Select Case uoIdx
                    Case CInt(1)
                        My.Settings.UserRelay1 = inputName
                    Case CInt(2)
                        My.Settings.UserRelay2 = inputName
                    Case CInt(3)
                        My.Settings.UserRelay3 = inputName
                    Case CInt(4)
                        My.Settings.UserRelay4 = inputName
                    Case CInt(5)
                        My.Settings.UserRelay5 = inputName
                    Case CInt(6)
                        My.Settings.UserRelay6 = inputName
                    Case CInt(7)
                        My.Settings.UserRelay7 = inputName
                    Case CInt(8)
                        My.Settings.UserRelay8 = inputName
                    Case CInt(9)
                        My.Settings.UserRelay9 = inputName
                    Case CInt(10)
                        My.Settings.UserRelay10 = inputName
                    Case CInt(11)
                        My.Settings.UserRelay11 = inputName
                    Case CInt(12)
                        My.Settings.UserRelay12 = inputName
                    Case CInt(13)
                        My.Settings.UserRelay13 = inputName
                    Case CInt(14)
                        My.Settings.UserRelay14 = inputName
                    Case CInt(15)
                        My.Settings.UserRelay15 = inputName
                    Case CInt(16)
                        My.Settings.UserRelay16 = inputName
                End Select
            End If
            ' Runs for any non-empty input, even when no setting was changed, so the labels always
            ' match the stored names.
            Call UserOutputsLabel_updateNames()
        Catch ex As Exception
            If (False) Then MsgBox("UserOutputs_SetLabelNames() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Parses the output number after the 16-character "Btn_UserOutputs_" prefix and queues a type
    ''' &amp;H11 request. The device write happens later in UploadUserOutputs.
    ''' </summary>
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Try
            If (btnClickedUserOutput.Name.ToString.Length > 16) Then
                Dim valInString As String = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                Dim uoIdx As Integer = 0
                Integer.TryParse(valInString, uoIdx)
                btnClckUserOutputsIdx = uoIdx
            End If
            ' These are set even when the name could not be parsed, so a request can be queued
            ' with the previously stored index.
            RequestType = &H11
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("btnUserOutputClick() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            RequestPending = False
            MBVariable.FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends the queued output toggle only while MBVariable.ConnectStatus is True. Otherwise the
    ''' request is dropped without a write.
    ''' </summary>
    Private Sub UploadUserOutputs()
        Try
            If (MBVariable.ConnectStatus = True) Then
                Call SetUserOutputs(btnClckUserOutputsIdx)
            End If
        Catch ex As Exception
            If (False) Then
                MsgBox("UploadUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click
        ' The dialog is modal, so Dispose runs only after it closes. MBVariable.FrmLogo still
        ' refers to the disposed form afterwards.
        MBVariable.FrmLogo = New frmLogo()
        MBVariable.FrmLogo.ShowDialog()
        MBVariable.FrmLogo.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike the other counter buttons, this one writes at once on the UI thread through
    ''' WriteEngineRunHoursUint32 and reports the result, instead of queuing a request.
    ''' </summary>
    Private Sub btn_EngineRunHours_write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        Try
            Dim DevCntr As String
            Dim Hours As UInt32 = 0
            DevCntr = InputBox(MainControlModule.languageDict("SetEngineRunHours") & " :", "Rainbow Plus")

            ' IsNumeric rejects text that is not a number (message 4), and IsUint32 rejects
            ' numbers that do not fit UInt32 (message 3), before TryParse runs.
            If IsNumeric(DevCntr) Then
                If IsUint32(DevCntr) Then
                    UInt32.TryParse(DevCntr, Hours)

                    If WriteEngineRunHoursUint32(Hours) Then
                        MsgBox(MainControlModule.languageDict("CntrsSetClearMsg1"))
                    Else
                        MsgBox(MainControlModule.languageDict("CntrsSetClearMsg2"))
                    End If
                Else
                    MsgBox(MainControlModule.languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(MainControlModule.languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Queues the write as request type &amp;HD with the address and value held in CounterSetAddr
    ''' and CounterSetVal. The input must pass IsUint32, as it is kept as UInt32.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim DevCntr As String
            Dim Hours As UInt32 = 0
            DevCntr = InputBox(MainControlModule.languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus")

            If IsNumeric(DevCntr) Then
                If IsUint32(DevCntr) Then
                    UInt32.TryParse(DevCntr, Hours)
                    Me.CounterSetVal = Hours
                    Me.CounterSetAddr = &H2013
                    Me.RequestType = &HD
                    Me.RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MsgBox(MainControlModule.languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(MainControlModule.languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same queued &amp;HD flow as the kWh button, targeting register &amp;H2014.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Try
            Dim DevCntr As String
            Dim Hours As UInt32 = 0
            DevCntr = InputBox(MainControlModule.languageDict("SetMainsTotalKVArh(Ind)") & " :", "Rainbow Plus")

            If IsNumeric(DevCntr) Then
                If IsUint32(DevCntr) Then
                    UInt32.TryParse(DevCntr, Hours)
                    Me.CounterSetVal = Hours
                    Me.CounterSetAddr = &H2014
                    Me.RequestType = &HD
                    Me.RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MsgBox(MainControlModule.languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(MainControlModule.languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same queued &amp;HD flow, targeting register &amp;H2015.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Try
            Dim DevCntr As String
            Dim Hours As UInt32 = 0
            DevCntr = InputBox(MainControlModule.languageDict("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus")

            If IsNumeric(DevCntr) Then
                If IsUint32(DevCntr) Then
                    UInt32.TryParse(DevCntr, Hours)
                    Me.CounterSetVal = Hours
                    Me.CounterSetAddr = &H2015
                    Me.RequestType = &HD
                    Me.RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MsgBox(MainControlModule.languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(MainControlModule.languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same queued &amp;HD flow, targeting register &amp;H2016.
    ''' </summary>
    Private Sub Btn_SetExportedKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim DevCntr As String
            Dim Hours As UInt32 = 0
            DevCntr = InputBox(MainControlModule.languageDict("SetExportedKWh") & " :", "Rainbow Plus")

            If IsNumeric(DevCntr) Then
                If IsUint32(DevCntr) Then
                    UInt32.TryParse(DevCntr, Hours)
                    Me.CounterSetVal = Hours
                    Me.CounterSetAddr = &H2016
                    Me.RequestType = &HD
                    Me.RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MsgBox(MainControlModule.languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(MainControlModule.languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same queued &amp;HD flow, targeting register &amp;H2017.
    ''' </summary>
    Private Sub Btn_SetFuelCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelCounter.Click
        Try
            Dim DevCntr As String
            Dim Hours As UInt32 = 0

            DevCntr = InputBox(MainControlModule.languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus")

            If IsNumeric(DevCntr) Then
                If IsUint32(DevCntr) Then
                    UInt32.TryParse(DevCntr, Hours)
                    Me.CounterSetVal = Hours
                    Me.CounterSetAddr = &H2017
                    Me.RequestType = &HD
                    Me.RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MsgBox(MainControlModule.languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(MainControlModule.languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same queued &amp;HD flow, targeting register &amp;H2019, but its errors are shown with
    ''' MessageBox and an error icon.
    ''' </summary>
    Private Sub Btn_SetFuelConsumption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelConsumption.Click
        Try
            Dim DevCntr As String
            Dim Hours As UInt32 = 0

            DevCntr = InputBox(MainControlModule.languageDict("SetFuelConsumptionCnt") & " :", "Rainbow Plus")

            If IsNumeric(DevCntr) Then
                If IsUint32(DevCntr) Then
                    UInt32.TryParse(DevCntr, Hours)
                    Me.CounterSetVal = Hours
                    Me.CounterSetAddr = &H2019
                    Me.RequestType = &HD
                    Me.RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else
                    MessageBox.Show(MainControlModule.languageDict("CntrsSetClearMsg3"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show(MainControlModule.languageDict("CntrsSetClearMsg4"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlocks configuration writes, stages the 32-bit value in two registers at &amp;HC00, then
    ''' writes &amp;HAAAA to Addr. Returns True only when all three steps succeed. It has no Try, so
    ''' exceptions reach the caller.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UShort, ByVal value As UInt32) As Boolean

        Dim retVal As Integer = Me.UnLockDevCnfgWrPassWord()

        If retVal = CInt(1) Then
            'Write to sync. cntr
            MBVariable.MBWrRegBuf(1) = CUShort((value >> 16) And &HFFFF)
            MBVariable.MBWrRegBuf(0) = CUShort(value And &HFFFF)
            MBVariable.SetMBVars(&HC00, 2, 1)
            retVal = MBVariable.Glb_WriteMultiRegister()
            If retVal = CInt(1) Then
                ' The staged value is written first, so it is already in place when &HAAAA is
                ' written to the counter's register.
                MBVariable.MBRegisterDataVar = &HAAAAUS
                MBVariable.SetMBVars(Addr, 1, 1)
                retVal = MBVariable.Glb_WriteSingleRegister()
                If retVal > CUShort(0) Then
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
    ''' The same unlock, stage and &amp;HAAAA sequence as WriteMainsCounters, fixed to register
    ''' &amp;H2018. Any exception becomes False.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean

        Try

            Dim retVal As Integer = Me.UnLockDevCnfgWrPassWord()

            If retVal = CInt(1) Then
                'Write to sync. cntr
                MBVariable.MBWrRegBuf(1) = CUShort((Hours >> 16) And &HFFFF)
                MBVariable.MBWrRegBuf(0) = CUShort(Hours And &HFFFF)
                MBVariable.SetMBVars(&HC00, 2, 1)
                retVal = MBVariable.Glb_WriteMultiRegister()
                If retVal = CInt(1) Then
                    MBVariable.MBRegisterDataVar = &HAAAAUS
                    MBVariable.SetMBVars(&H2018, 1, 1)
                    retVal = MBVariable.Glb_WriteSingleRegister()
                    ' Success here is any result above 0, while the unlock and multi-register
                    ' write steps need exactly 1.
                    If retVal > CUShort(0) Then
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

End Class
End Namespace
