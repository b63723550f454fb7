' Handles the user-output relays, the recent-event readback and the writing of counter values on
' the connected device, all through the shared MBVariable Modbus helper. Each device call first
' sets the address and counts with MBVariable.SetMBVars, then runs a Glb_* read or write, and
' treats a result of 1 as success. Button clicks for the relays and most counters do no device I/O
' themselves: they store their target in a form field and raise RequestPending with a RequestType
' (17 or 13) for later handling. Engine run hours are written at once from the click handler.
' Relay state is kept in GlobalUserOutputState as a bitmask, bit n-1 for output n; it feeds both
' the LED images and the value sent back to the device.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Resources


Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

#Region "User Outputs"

    ''' <summary>
    ''' One-based index of the last clicked user-output button, parsed from its name in
    ''' btnUserOutputClick and read later by UploadUserOutputs.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer

    ''' <summary>
    ''' Index of the most recent event as read from register 11169; 0 means no events are stored,
    ''' and 1 is the first event.
    ''' </summary>
    Public LastEventIx As Integer
    ''' <summary>
    ''' Receives raw event registers, 32 per record, oldest first; it must already be allocated and
    ''' large enough for up to ten records, because nothing here sizes it.
    ''' </summary>
    Public EvntReadBuf() As UShort
    ''' <summary>
    ''' Number of event records copied into EvntReadBuf by the last successful GetLastTenEvent call.
    ''' </summary>
    Public RdEvntNum As UShort

    ''' <summary>
    ''' Returns 1 when up to ten records ending at LastEventIx were copied, and 0 on an exception or
    ''' a failed device call. Events sit in pages of 64 records of 32 registers, and each page is
    ''' shown at register 3072 once selected, so a read may have to span the previous page.
    ''' </summary>
    Public Function GetLastTenEvent() As Byte

        Try
            Dim Retval As Byte = 0
            Dim EventIndex As Integer
            Dim Block, NumRec, NumReg As Byte

            Dim StartReg, Offset As UShort
            Dim j As Integer

            Retval = 0
            ' Reads one register to learn the index of the latest event; any result other than 1
            ' is returned at once.
            MBVariable.SetMBVars(11169, 1, 1)
            Retval = MBVariable.Glb_ReadHoldingRegister

            If (Retval = 1) Then
                LastEventIx = MBVariable.MBRdRegBuf(0)
            Else : Return Retval : Exit Function
            End If

            ' When LastEventIx is 0 the function returns the successful read result, and
            ' EvntReadBuf and RdEvntNum stay as they were.
            If (LastEventIx > 0) Then
                '''''Set values:
                EventIndex = 10
                Block = 0
                Offset = 0
                StartReg = 0
                NumRec = 0
                NumReg = 0
                RdEvntNum = 0

                ' Converts the 1-based index into a 0-based page and slot: LastEventIx 70 gives
                ' Block 69\64 = 1 and Offset 69 Mod 64 = 5.
                Block = CByte((LastEventIx - 1) \ 64)
                Offset = CUShort((LastEventIx - 1) Mod 64)

                'Check overlapping:
                If Block > 0 Then Retval = Retval Or &H2 Else : Retval = Retval And &HFD
                If ((Offset + 1) >= EventIndex) Then Retval = Retval Or &H1 Else : Retval = Retval And &HFE

                ' Case 0 is page 0 with fewer than ten events, case 2 is a later page with fewer
                ' than ten events on it, and cases 1 and 3 mean ten events fit on one page.
                Select Case (Retval)

                    Case 0 'No overlapping:
                        ' Any page select or read that returns something other than 1 ends the
                        ' function with that value.
                        Retval = SelectEvntPage(Block)
                        If Retval = 1 Then
                            ' Each page selection in this function is followed by this pause
                            ' before the page window is read.
                            Delay100ms(2)
                            StartReg = 3072
                            NumReg = 32
                            ' Reads every event on page 0 from slot 0: LastEventIx 5 gives Offset
                            ' 4, so 5 records are read.
                            NumRec = CByte(Offset + 1)
                            MBVariable.SetMBVars(StartReg, NumReg, NumRec)
                            Retval = MBVariable.Glb_ReadHoldingRegister
                            If (Retval = 1) Then
                                ' The copy length comes from MBRdRegBufIx, the count the read
                                ' helper reports, not from NumReg times NumRec.
                                For j = 0 To (MBVariable.MBRdRegBufIx - 1)
                                    Me.EvntReadBuf(j) = MBVariable.MBRdRegBuf(j)
                                Next
                                RdEvntNum = NumRec
                            Else : Return Retval : Exit Function
                            End If
                        Else : Return Retval : Exit Function
                        End If
                        Exit Select

                    ' Takes the missing older events from the end of the previous page, then the
                    ' newer ones from the start of the current page. With LastEventIx 70 it reads
                    ' slots 60 to 63 of page 0 (4 records) and slots 0 to 5 of page 1 (6 records).
                    Case 2
                        ''''//////////////Prev__page/////////////
                        Retval = SelectEvntPage(CByte(Block - 1))
                        If Retval = 1 Then
                            Delay100ms(2)
                            Dim start_indx As UShort
                            ' First slot of the tail of the previous page: 64 - (10 - 6) = 60 when
                            ' Offset is 5, which gives StartReg 3072 + 32 * 60 = 4992.
                            start_indx = CUShort(64 - ((EventIndex) - (Offset + 1)))
                            StartReg = CUShort(3072 + (32 * start_indx))
                            NumReg = 32
                            NumRec = CByte(EventIndex - Offset - 1)

                            MBVariable.SetMBVars(StartReg, NumReg, NumRec)
                            Retval = MBVariable.Glb_ReadHoldingRegister
                            If (Retval = 1) Then
                                For j = 0 To (MBVariable.MBRdRegBufIx - 1)
                                    Me.EvntReadBuf(j) = MBVariable.MBRdRegBuf(j)
                                Next
                                RdEvntNum = NumRec
                            Else : Return Retval : Exit Function
                            End If
                            ' Switches back to the current page; the first part of EvntReadBuf
                            ' already holds the older records.
                            Retval = SelectEvntPage(Block)
                            If Retval = 1 Then

                                Delay100ms(2)

                                StartReg = 3072
                                NumReg = 32
                                NumRec = CByte(Offset + 1)
                                MBVariable.SetMBVars(StartReg, NumReg, NumRec)
                                Retval = MBVariable.Glb_ReadHoldingRegister
                                If (Retval = 1) Then
                                    Dim memindx1 As Integer
                                    ' Puts the newer records after the older ones: (10 - 6) * 32 =
                                    ' 128 registers in when Offset is 5.
                                    memindx1 = ((EventIndex - (Offset + 1)) * 32)
                                    For j = 0 To (MBVariable.MBRdRegBufIx - 1)
                                        Me.EvntReadBuf(j + memindx1) = MBVariable.MBRdRegBuf(j)
                                    Next
                                    ' Adds to the count from the first read, so a full span gives
                                    ' 4 + 6 = 10.
                                    RdEvntNum = RdEvntNum + NumRec
                                Else : Return Retval : Exit Function
                                End If
                            Else : Return Retval : Exit Function
                            End If
                        Else : Return Retval : Exit Function
                        End If
                        Exit Select

                    ' All ten events are on the current page and end at Offset: LastEventIx 20
                    ' gives Offset 19, so the read starts at slot 10, which is StartReg 3072 + 320
                    ' = 3392, and takes 10 records.
                    Case 1, 3
                        Retval = SelectEvntPage(Block)
                        If Retval = 1 Then
                            Delay100ms(2)
                            Dim start_indx As UShort
                            start_indx = CUShort(Offset - EventIndex + 1)
                            StartReg = CUShort(3072 + (32 * start_indx))
                            NumReg = 32
                            NumRec = CByte(EventIndex)

                            MBVariable.SetMBVars(StartReg, NumReg, NumRec)
                            Retval = MBVariable.Glb_ReadHoldingRegister
                            If (Retval = 1) Then
                                For j = 0 To (MBVariable.MBRdRegBufIx - 1)
                                    Me.EvntReadBuf(j) = MBVariable.MBRdRegBuf(j)
                                Next
                                RdEvntNum = NumRec
                            Else : Return Retval : Exit Function
                            End If
                        Else : Return Retval : Exit Function
                        End If
                        Exit Select

                End Select

            Else : Return Retval : Exit Function
            End If

            ' At this point Retval holds the result of the last successful read, which is 1.
            Return Retval

        Catch ex As Exception
            If (False) Then
                MsgBox("GetLastTenEvent() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            ' Any exception counts as failure and returns 0, whatever partial data EvntReadBuf may
            ' already hold.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Writes the page number to register 8199 so that later reads at 3072 see that event page;
    ''' returns the write result, or 0 on an exception.
    ''' </summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte

        Try

            Dim Retval As Byte = 0
            MBVariable.SetMBVars(8199, 1, 1)    '''' Select Events Page
            ' The value to write is placed in MBRegisterDataVar; SetMBVars on the line above sets
            ' only the address and counts.
            MBVariable.MBRegisterDataVar = PageNum
            Retval = MBVariable.Glb_WriteSingleRegister
            Return Retval

        Catch ex As Exception
            If (False) Then
                MsgBox("SelectEvntPage() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function
   
    ''' <summary>
    ''' Shared click handler for the four user-output buttons.
    ''' </summary>
    Private Sub Btn_UserOutputs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_2.Click,
                                                                                                   Btn_UserOutputs_3.Click, Btn_UserOutputs_4.Click
        Try

            ' CType throws if the sender is not a Button; the catch below then clears the
            ' pending-request flags.
            btnUserOutputClick(CType(sender, Button))

        Catch ex As Exception
            If (False) Then
                MessageBox.Show("Btn_UserOutputs_Click() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Clears both flags so that a failed click leaves no half-raised request behind.
            RequestPending = False
            MBVariable.FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends one output's index to register &amp;H2009, with bit 15 set when GlobalUserOutputState
    ''' has that output on; index is 1-based.
    ''' </summary>
    Public Sub SetUserOutputs(ByVal index As Integer)
        Try
            Dim State, retval As Integer
            Dim Value As UShort
            ' Index 3 tests mask 1 << 2 = 4, so State is non-zero exactly when bit 2 of the stored
            ' state is set.
            State = Me.GlobalUserOutputState And (1 << (index - 1))
            Value = Convert.ToUInt16(index)
            ' The index stays in the low bits: index 3 with its bit set gives &H8003, and with the
            ' bit clear it gives 3.
            If (State > 0) Then Value = Value Or &H8000 Else : Value = Value Or &H0
            retval = 0
            MBVariable.MBRegisterDataVar = Value
            ' The device result in retval is not passed back to the caller.
            MBVariable.SetMBVars(&H2009, 1, 1)
            retval = MBVariable.Glb_WriteSingleRegister
        Catch ex As Exception
            If (False) Then
                MsgBox("SetUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' This subroutine handles the click event of the labels
    ''' to be able to change User Output Labels:
    ''' </summary>
    Public Sub Update_UserOutputsNames(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click,
                                                                                                    lbl_UserOutputs_3.Click, lbl_UserOutputs_4.Click
        Try

            UserOutputsLabel_updateNames()

        Catch ex As Exception
            If (False) Then
                MsgBox("Update_UserOutputsNames() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the saved names for outputs 1 to 4 from application settings into their labels.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()

        Me.lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        Me.lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        Me.lbl_UserOutputs_3.Text = My.Settings.UserRelay3
        Me.lbl_UserOutputs_4.Text = My.Settings.UserRelay4

    End Sub

    ''' <summary>
    ''' This subroutine executes the request to read the 
    ''' user relay outputs on BK300
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()

        Try

            Dim success, index As Integer
            ' Reads the 16-bit output-state register 8200; a result greater than 0 counts as
            ' success here.
            MBVariable.SetMBVars(8200, 1, 1)
            success = MBVariable.Glb_ReadHoldingRegister
            If success > 0 Then
                Dim outputState As UShort = MBVariable.MBRdRegBuf(0)
                ' Saves the mask for SetUserOutputs, which sends the stored bit for the clicked
                ' output.
                Me.GlobalUserOutputState = MBVariable.MBRdRegBuf(0)

                For index = 0 To 15
                    ' Bit index of the mask drives picture box index+1, so bit 0 lights
                    ' PctBx_UserOutputs_1; bits whose picture box does not exist change nothing.
                    If (((outputState >> (index Mod 16)) And (&H1)) And &HFFFF) > 0 Then SelectUserOutputsControls("PctBx_UserOutputs_", (index + 1), 1) Else : SelectUserOutputsControls("PctBx_UserOutputs_", (index + 1), 0)
                Next

            End If

        Catch ex As Exception
            If (False) Then
                MsgBox("UserOutputs_ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' This subroutine selects the right control inside the tableLayoutPanel
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)

        ' Finds the control named type plus index in the table layout and sets its LED; if no name
        ' matches, it does nothing.
        Dim ctrl As Control
        For Each ctrl In TblLayout_UserOutputs.Controls
            If (ctrl.Name.ToString().Contains(type)) Then
                Dim strName As String = type & (index.ToString)
                ' The exact name comparison keeps index 1 from matching a control such as
                ' PctBx_UserOutputs_10, which also contains the prefix.
                If (strName = ctrl.Name.ToString()) Then
                    Set_UserOutputsState(state, ctrl) : Exit Sub
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' This subroutine sets the LED image of a user output (on/off)
    ''' </summary>
    ''' <param name="state">Image State (0-1)</param>
    ''' <param name="cntrl">Control (ie. Image box)</param>
    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)

        Try

            ' Any state greater than 0 shows the lit image; 0 or a negative value shows the unlit
            ' image.
            If (State > 0) Then '''' Open
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else '''' Closed
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If


        Catch ex As Exception
            If (False) Then
                MsgBox("Set_UserOutputsState() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' This subroutine lets the user rename a user output label
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">Label Event </param>
    Private Sub UserOutputs_SetLabelNames(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick,
                                                                                                                         lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick

        Try
            Dim ctrl As Control = CType(sender, Control)
            ' The 16-character prefix lbl_UserOutputs_ is cut off to leave the output number:
            ' lbl_UserOutputs_2 yields "2".
            If (ctrl.Name.Length > 16) Then
                Dim Name As String = ctrl.Name.ToString.Substring(16, ctrl.Name.ToString.Length - 16)
                Dim index As Integer = 0
                ' If the suffix is not a number, TryParse leaves index at 0, so no setting is
                ' chosen below.
                Int32.TryParse(Name, index)
                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                Dim nameStr As String = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                ' Exit Try also skips the label refresh, so the labels are left as they are.
                If String.IsNullOrEmpty(nameStr) Then Exit Try
                ' Only indexes 1 to 16 store a name; any other value stores nothing.
                Select Case (index)
                    Case 1 : My.Settings.UserRelay1 = nameStr
                    Case 2 : My.Settings.UserRelay2 = nameStr
                    Case 3 : My.Settings.UserRelay3 = nameStr
                    Case 4 : My.Settings.UserRelay4 = nameStr
                    Case 5 : My.Settings.UserRelay5 = nameStr
                    Case 6 : My.Settings.UserRelay6 = nameStr
                    Case 7 : My.Settings.UserRelay7 = nameStr
                    Case 8 : My.Settings.UserRelay8 = nameStr
                    Case 9 : My.Settings.UserRelay9 = nameStr
                    Case 10 : My.Settings.UserRelay10 = nameStr
                    Case 11 : My.Settings.UserRelay11 = nameStr
                    Case 12 : My.Settings.UserRelay12 = nameStr
                    Case 13 : My.Settings.UserRelay13 = nameStr
                    Case 14 : My.Settings.UserRelay14 = nameStr
                    Case 15 : My.Settings.UserRelay15 = nameStr
                    Case 16 : My.Settings.UserRelay16 = nameStr
                End Select

            End If

            ' Shows the new name at once; the labels for outputs 1 to 4 are the only ones
            ' refreshed.
            UserOutputsLabel_updateNames()


        Catch ex As Exception
            If (False) Then
                MsgBox("UserOutputs_SetLabelNames() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Records which output was clicked and flags a type-17 request; the device write happens
    ''' later, when UploadUserOutputs runs.
    ''' </summary>
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Try
            ' Same 16-character prefix rule as the labels: Btn_UserOutputs_4 gives index 4. A
            ' shorter name keeps the previous index, but the request is still raised.
            If (btnClickedUserOutput.Name.ToString.Length > 16) Then
                Dim Name As String = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                Dim index As Integer = 0
                Int32.TryParse(Name, index)
                btnClckUserOutputsIdx = index
            End If
            ' RequestType, RequestPending and FastRqstRspns together mark the request; they are
            ' cleared in the catch if anything throws.
            RequestType = 17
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
    ''' Sends the state of the last clicked output, but only while MBVariable reports a connection;
    ''' otherwise it does nothing.
    ''' </summary>
    Private Sub UploadUserOutputs()
        Try
            If (MBVariable.ConnectStatus = True) Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If


        Catch ex As Exception
            If (False) Then
                MsgBox("UploadUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

#Region "Modbus User Logo"

    ''' <summary>
    ''' Opens the logo form modally and keeps it in MBVariable.FrmLogo, so this handler waits until
    ''' the dialog closes.
    ''' </summary>
    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.ShowDialog()
    End Sub

#End Region

#Region "Clear/Reset Counters"

    ''' <summary>
    ''' Target register for a queued counter write (&amp;H2013 to &amp;H2019), set by the counter
    ''' buttons together with RequestType 13.
    ''' </summary>
    Private CounterSetAddr As UShort
    ''' <summary>
    ''' 32-bit value for the queued counter write; it is paired with CounterSetAddr.
    ''' </summary>
    Private CounterSetVal As UInt32

    ''' <summary>
    ''' Last output-state mask read from register 8200; bit n-1 is output n.
    ''' </summary>
    Public GlobalUserOutputState As UShort

    ''' <summary>
    ''' This subroutine writes the Engine run Hours to BK300 controller
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">Button Click Event </param>
    Private Sub btn_EngineRunHours_write_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        ' Unlike the other counter buttons, this handler writes to the device synchronously and
        ' reports success or failure in a message box.
        Try
            Dim input As String
            Dim num As UInt32 = 0

            ' A cancelled InputBox returns an empty string, which IsNumeric rejects, so the user
            ' gets the not-numeric message.
            input = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus")
            ' Input must pass IsNumeric and then IsUint32; each failure shows its own message,
            ' CntrsSetClearMsg4 or CntrsSetClearMsg3.
            If (IsNumeric(input)) Then
                If (input.IsUint32()) Then
                    ' The checks above have already accepted the text, so TryParse is expected to
                    ' fill num here.
                    UInt32.TryParse(input, num)
                    ' Shows CntrsSetClearMsg1 on success and CntrsSetClearMsg2 if the unlock or
                    ' any write fails.
                    If (WriteEngineRunHoursUint32(num)) Then
                        MsgBox(languageDict("CntrsSetClearMsg1"))
                    Else : MsgBox(languageDict("CntrsSetClearMsg2"))
                    End If
                Else : MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else : MsgBox(languageDict("CntrsSetClearMsg4"))
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This subroutine writes the Kwh counter value on BK300
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">Button Click Event </param>
    Private Sub Btn_SetMainsTotalKWh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim input As String
            Dim num As UInt32 = 0
            input = InputBox(languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus")
            If (IsNumeric(input)) Then
                If (input.IsUint32()) Then
                    UInt32.TryParse(input, num)
                    ' Only stores the value and address and raises a type-13 request; nothing is
                    ' sent to the device in this handler.
                    CounterSetVal = num : CounterSetAddr = &H2013
                    ' Each counter button uses the same request type and differs only in the
                    ' address it leaves in CounterSetAddr.
                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else : MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else : MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' This subroutine writes the Kvarh counter value on BK300
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">Button Click Event </param>
    Private Sub Btn_SetMainsTotalKVArhInd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Try
            Dim input As String
            Dim num As UInt32 = 0
            input = InputBox(languageDict("SetMainsTotalKVArh(Ind)") & " :", "Rainbow Plus")
            If (IsNumeric(input)) Then
                If (input.IsUint32()) Then
                    UInt32.TryParse(input, num)
                    CounterSetVal = num : CounterSetAddr = &H2014
                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else : MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else : MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' This subroutine writes the Kvarh counter value on BK300
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">Button Click Event </param>
    Private Sub Btn_SetMainsTotalKVArhCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Try
            Dim input As String
            Dim num As UInt32 = 0
            input = InputBox(languageDict("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus")
            If (IsNumeric(input)) Then
                If (input.IsUint32()) Then
                    UInt32.TryParse(input, num)
                    CounterSetVal = num : CounterSetAddr = &H2015
                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else : MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else : MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' This subroutine writes the Exported Kwh counter value on BK300
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">Button Click Event </param>
    Private Sub Btn_SetExportedKWh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim input As String
            Dim num As UInt32 = 0
            input = InputBox(languageDict("SetExportedKWh") & " :", "Rainbow Plus")
            If (IsNumeric(input)) Then
                If (input.IsUint32()) Then
                    UInt32.TryParse(input, num)
                    CounterSetVal = num : CounterSetAddr = &H2016
                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else : MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else : MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' This subroutine writes the Fuel filling counter value on BK300
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">Button Click Event </param>
    Private Sub Btn_SetFuelCounter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SetFuelCounter.Click
        Try
            Dim input As String
            Dim num As UInt32 = 0
            input = InputBox(languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus")
            If (IsNumeric(input)) Then
                If (input.IsUint32()) Then
                    UInt32.TryParse(input, num)
                    CounterSetVal = num : CounterSetAddr = &H2017
                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else : MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else : MsgBox(languageDict("CntrsSetClearMsg4"))
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_SetFuelConsumption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SetFuelConsumption.Click
        Try
            Dim input As String
            Dim num As UInt32 = 0
            input = InputBox(languageDict("SetFuelConsumptionCnt") & " :", "Rainbow Plus")
            If (IsNumeric(input)) Then
                If (input.IsUint32()) Then
                    UInt32.TryParse(input, num)
                    ' Same flow as the other counter buttons, but validation errors appear in an
                    ' error-styled MessageBox instead of MsgBox.
                    CounterSetVal = num : CounterSetAddr = &H2019
                    RequestType = 13
                    RequestPending = True
                    MBVariable.FastRqstRspns = True
                Else : MessageBox.Show(languageDict("CntrsSetClearMsg3"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else : MessageBox.Show(languageDict("CntrsSetClearMsg4"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If


        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Writes a 32-bit counter in three steps: unlock, stage the value at &amp;HC00, then write
    ''' &amp;HAAAA to the counter's own address. Any failed step returns False and skips the steps
    ''' after it.
    ''' </summary>
    Private Function WriteMainsCounters(Addr As UShort, value As UInt32) As Boolean
        Dim Retval As Boolean
        ' The unlock must return 1 before anything is staged; any other result returns False with
        ' nothing written.
        Dim Success As Integer = UnLockDevCnfgWrPassWord()
        If Success = 1 Then
            ' Low word goes in index 0 and high word in index 1: 70000 (&H11170) stages &H1170 and
            ' then &H0001.
            MBVariable.MBWrRegBuf(1) = CUShort(((value >> 16) And &HFFFF))
            MBVariable.MBWrRegBuf(0) = CUShort(value And &HFFFF)
            ' Writes two registers from MBWrRegBuf starting at &HC00.
            MBVariable.SetMBVars(&HC00, 2, 1)
            Success = MBVariable.Glb_WriteMultiRegister
            If Success = 1 Then
                ' The fixed value &HAAAA is written to the counter address only after the staged
                ' value was written.
                MBVariable.MBRegisterDataVar = &HAAAA
                MBVariable.SetMBVars(Addr, 1, 1)
                If MBVariable.Glb_WriteSingleRegister = 1 Then
                    Retval = True
                Else : Retval = False
                End If
            Else : Return False
            End If

        Else : Return False
        End If

        Return Retval
    End Function


    ''' <summary>
    ''' Same unlock, stage and commit sequence as WriteMainsCounters, with the commit going to
    ''' register 8200 + 16 = 8216; any exception returns False.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(Hours As UInt32) As Boolean
        Dim Retval As Integer

        Try

            Dim Success As Integer = UnLockDevCnfgWrPassWord()
            If Success = 1 Then
                MBVariable.MBWrRegBuf(1) = CUShort(((Hours >> 16) And &HFFFF))
                MBVariable.MBWrRegBuf(0) = CUShort(Hours And &HFFFF)
                MBVariable.SetMBVars(&HC00, 2, 1)
                Success = MBVariable.Glb_WriteMultiRegister
                If Success = 1 Then
                    MBVariable.MBRegisterDataVar = &HAAAA
                    ' 8216 is the fixed commit address for run hours; the staged value at &HC00
                    ' was written just before.
                    MBVariable.SetMBVars(8200 + 16, 1, 1)
                    If MBVariable.Glb_WriteSingleRegister = 1 Then
                        Return True
                    Else : Return False
                    End If
                Else : Return False
                End If

            Else : Return False
            End If

        Catch ex As Exception
            Return False
        End Try

        Return Retval
    End Function

    ''' <summary>
    ''' Writes a 16-bit hour value in one step to register 8200 - 3 = 8197, with no unlock; returns
    ''' True only when the write returns 1.
    ''' </summary>
    Private Function WriteEngineRunHours(Hours As UInt16) As Boolean
        Dim Retval As Integer

        Try

            MBVariable.MBRegisterDataVar = Hours
            ' Unlike the 32-bit path, the value goes straight to the target register and there is
            ' no &HAAAA commit.
            MBVariable.SetMBVars(8200 - 3, 1, 1)
            If MBVariable.Glb_WriteSingleRegister = 1 Then
                Return True
            Else : Return False
            End If


        Catch ex As Exception
            Return False
        End Try

        Return Retval
    End Function


#End Region


End Class
End Namespace
