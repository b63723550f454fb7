' Shows the states of the device's user outputs and writes several of its counters over Modbus
' register calls from this form. On a read, UserOutputs_ReadFromDevice fetches one register and
' sends each of its 16 bits through SelectUserOutputsControls to Set_UserOutputsState, which swaps
' the LED image. Writes take two routes: WriteEngineRunHoursUint32 writes run hours at once, while
' the energy and fuel counter buttons only store an address and value in CounterSetAddr and
' CounterSetVal and raise the shared RequestType, RequestPending and FastRqstRspns flags, which
' are the only hand-off. WriteMainsCounters takes an address and a 32-bit value of that same
' shape. InitDigitalOutputScadaNames binds the output labels of three panels to two index-ordered
' lists and fills them from the configuration and state arrays.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Output number parsed from the clicked button's name; btnUserOutputClick sets it and
    ''' UploadUserOutputs reads it.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer

    ''' <summary>
    ''' Reads register &amp;H2D28 and maps its bits onto LEDs 1 to 16, bit 0 to LED 1. For example,
    ''' a value of &amp;H0005 has bits 0 and 2 set, so LEDs 1 and 3 turn on and the other fourteen
    ''' turn off.
    ''' </summary>
    Public Sub UserOutputs_ReadFromDevice()
        Try

            Dim retval As Short
            Dim RegisterData As UInt16
            Dim counter As Integer
            MBVariable.SetMBVars(&H2D28, &H1S, &H1S)
            retval = Glb_ReadHoldingRegister()
            ' Only a positive return counts as success; otherwise the LEDs and
            ' GlobalUserOutputState keep what they held before.
            If retval > 0 Then
                RegisterData = MBRdRegBuf(0)
                GlobalUserOutputState = MBRdRegBuf(0)
                For counter = 0 To 15
                    If ((RegisterData >> counter) And 1) > 0 Then
                        SelectUserOutputsControls("PctBx_UserOutputs_", counter + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", counter + 1, 0)
                    End If
                Next

            End If
        Catch ex As Exception
            ' The condition is never true, so errors are swallowed without a message; an exception
            ' partway through the loop leaves some LEDs updated and others not.
            If (1 = 0) Then MsgBox("UserOutputs_ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' Address and 32-bit value of the counter chosen last; each counter button overwrites both
    ''' before raising request type 13.
    ''' </summary>
    Dim CounterSetAddr As UInt16
    Dim CounterSetVal As UInt32

    ''' <summary>
    ''' After InitDigitalOutputScadaNames, slots 1 to 40 hold the function-name labels of outputs 1
    ''' to 40 and the list below holds their state labels; slot 0 stays a placeholder.
    ''' </summary>
    Public ScadaOutputControlArry As IList(Of Control)
    Public ScadaOutputControlState As IList(Of Control)
    ''' <summary>
    ''' Indexed by the values in OutCnfgPar to choose each output's function text.
    ''' </summary>
    Public AlarmsStringForOutPuts As New List(Of String)

    ''' <summary>
    ''' Finds the control named type plus index, so "PctBx_UserOutputs_" and 3 give
    ''' "PctBx_UserOutputs_3". The exact comparison keeps index 1 from matching "..._10" or
    ''' "..._16". Only the first match is set; if no name matches, nothing changes.
    ''' </summary>
    Sub SelectUserOutputsControls(type As String, index As Integer, state As Integer)
        For Each control As Control In TblLayout_UserOutputs.Controls
            If control.Name.ToString.Contains(type) Then
                Dim ctrlString As String = type + index.ToString
                Dim cntrlname As String = control.Name.ToString
                If ctrlString = cntrlname Then
                    Set_UserOutputsState(state, control)
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any positive State shows the lit image; zero or a negative value shows the unlit one.
    ''' </summary>
    Public Sub Set_UserOutputsState(State As Integer, ByRef cntrl As Control)
        Try

            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If
        Catch ex As Exception
            If (1 = 0) Then MsgBox("Set_UserOutputsState() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub UserOutputs_SetLabelNames(sender As Object, e As MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, _
        lbl_UserOutputs_3.MouseDoubleClick, lbl_UserOutputs_4.MouseDoubleClick, lbl_UserOutputs_5.MouseDoubleClick, lbl_UserOutputs_6.MouseDoubleClick, _
        lbl_UserOutputs_7.MouseDoubleClick, lbl_UserOutputs_8.MouseDoubleClick, lbl_UserOutputs_9.MouseDoubleClick, lbl_UserOutputs_10.MouseDoubleClick, _
        lbl_UserOutputs_11.MouseDoubleClick, lbl_UserOutputs_12.MouseDoubleClick, lbl_UserOutputs_13.MouseDoubleClick, lbl_UserOutputs_14.MouseDoubleClick, _
        lbl_UserOutputs_15.MouseDoubleClick, lbl_UserOutputs_16.MouseDoubleClick

        Try
            Dim ctrl As Control = DirectCast(sender, Control)
            ' "lbl_UserOutputs_" is 16 characters, so the rest of the name is the output number:
            ' lbl_UserOutputs_12 gives "12" and idx 12. A suffix that does not parse leaves idx at
            ' 0, which matches no Case, so nothing is stored.
            If ctrl.Name.Length > 16 Then
                Dim str As String = ctrl.Name.ToString.Substring(16, ctrl.Name.ToString.Length - 16)
                Dim idx As Integer = 0
                Integer.TryParse(str, idx)

                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                Dim txt = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                ' Exit Try also skips UserOutputsLabel_updateNames, so a cancel does not refresh
                ' the labels.
                If String.IsNullOrEmpty(txt) Then Exit Try

                ' Each output number from 1 to 16 has its own UserRelay setting; any other idx
                ' falls through without a change.
                Select Case idx
                    Case 1
                        My.Settings.UserRelay1 = txt
                    Case 2
                        My.Settings.UserRelay2 = txt
                    Case 3
                        My.Settings.UserRelay3 = txt
                    Case 4
                        My.Settings.UserRelay4 = txt
                    Case 5
                        My.Settings.UserRelay5 = txt
                    Case 6
                        My.Settings.UserRelay6 = txt
                    Case 7
                        My.Settings.UserRelay7 = txt
                    Case 8
                        My.Settings.UserRelay8 = txt
                    Case 9
                        My.Settings.UserRelay9 = txt
                    Case 10
                        My.Settings.UserRelay10 = txt
                    Case 11
                        My.Settings.UserRelay11 = txt
                    Case 12
                        My.Settings.UserRelay12 = txt
                    Case 13
                        My.Settings.UserRelay13 = txt
                    Case 14
                        My.Settings.UserRelay14 = txt
                    Case 15
                        My.Settings.UserRelay15 = txt
                    Case 16
                        My.Settings.UserRelay16 = txt
                End Select
            End If
            ' Runs after a name is stored, and also when the sender's name is 16 characters or
            ' shorter.
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If (1 = 0) Then MsgBox("UserOutputs_SetLabelNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is written to the device here: the method records which output was clicked and
    ''' raises request type 17 with the fast-response flag. It uses the same 16-character prefix
    ''' rule as the label handler. A name of 16 characters or fewer keeps the previous index, and a
    ''' suffix that does not parse sets it to 0.
    ''' </summary>
    Private Sub btnUserOutputClick(btnClickedUserOutput As Button)
        Try
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                Dim str As String = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                Dim idx As Integer = 0
                Integer.TryParse(str, idx)
                btnClckUserOutputsIdx = idx
            End If

            RequestType = 17
            RequestPending = True
            FastRqstRspns = True

        Catch ex As Exception
            If (1 = 0) Then MessageBox.Show("btnUserOutputClick() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Clears both flags, so a failed click leaves no request pending.
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub
    Private Sub UploadUserOutputs()
        Try
            ' With no connection the stored index is dropped silently and nothing is sent.
            If ConnectStatus = True Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If
        Catch ex As Exception
            If (1 = 0) Then MsgBox("UploadUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Each click creates a new logo form, keeps it in MBVariable.FrmLogo and shows it modally,
    ''' which blocks this form until it closes.
    ''' </summary>
    Private Sub UploadLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLogoToolStripMenuItem.Click
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.ShowDialog()
    End Sub
    ''' <summary>
    ''' Raw word from the last successful read of the user-output register; bit 0 is output 1.
    ''' </summary>
    Public GlobalUserOutputState As UInt16
    Private Sub btn_EngineRunHours_write_Click(sender As Object, e As EventArgs) Handles btn_EngineRunHours_write.Click
        Try
            Dim value As UInt32 = 0
            Dim strValue As String
            ' Cancel returns an empty string, which fails IsNumeric and shows message 4. Unlike
            ' the counter buttons, this handler writes to the device right away and reports the
            ' outcome.
            strValue = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus")

            If IsNumeric(strValue) = True Then
                If strValue.IsUint32 = True Then
                    UInt32.TryParse(strValue, value)
                    ' Both outcomes get a message, but an exception anywhere in this handler is
                    ' swallowed by the empty Catch with no message at all.
                    If WriteEngineRunHoursUint32(value) = True Then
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

    ''' <summary>
    ''' Queues a counter write: it stores address &amp;H2013 and the parsed value, then raises
    ''' request type 13. No register is touched in this handler.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKWh_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim value As UInt32 = 0
            Dim strValue As String
            strValue = InputBox(languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus")

            If IsNumeric(strValue) = True Then
                ' Only values that pass IsUint32 reach the write; the value is held and sent as
                ' 32 bits.
                If strValue.IsUint32 = True Then
                    UInt32.TryParse(strValue, value)
                    CounterSetVal = value
                    ' Each counter button differs only in this address: &H2013 here, then &H2014,
                    ' &H2015, &H2016, &H2017 and &H2019 in the buttons below.
                    CounterSetAddr = &H2013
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
            Dim value As UInt32 = 0
            Dim strValue As String
            strValue = InputBox(languageDict("SetMainsTotalKVArh(Ind)") & " :", "Rainbow Plus")

            If IsNumeric(strValue) = True Then
                If strValue.IsUint32 = True Then
                    UInt32.TryParse(strValue, value)
                    CounterSetVal = value
                    ' The queued write is the same as for the kWh counter; only the address
                    ' differs.
                    CounterSetAddr = &H2014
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
            Dim value As UInt32 = 0
            Dim strValue As String
            strValue = InputBox(languageDict("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus")

            If IsNumeric(strValue) = True Then
                If strValue.IsUint32 = True Then
                    UInt32.TryParse(strValue, value)
                    CounterSetVal = value
                    ' Because CounterSetAddr and CounterSetVal are shared, a second button pressed
                    ' before the pending request is handled replaces the first one's address and
                    ' value.
                    CounterSetAddr = &H2015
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
            Dim value As UInt32 = 0
            Dim strValue As String
            strValue = InputBox(languageDict("SetExportedKWh") & " :", "Rainbow Plus")

            If IsNumeric(strValue) = True Then
                If strValue.IsUint32 = True Then
                    UInt32.TryParse(strValue, value)
                    CounterSetVal = value
                    ' Same queued pattern, address &H2016.
                    CounterSetAddr = &H2016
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
            Dim value As UInt32 = 0
            Dim strValue As String
            strValue = InputBox(languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus")

            If IsNumeric(strValue) = True Then
                If strValue.IsUint32 = True Then
                    UInt32.TryParse(strValue, value)
                    CounterSetVal = value
                    ' Same queued pattern, address &H2017.
                    CounterSetAddr = &H2017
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
        Try
            Dim value As UInt32 = 0
            Dim strValue As String
            strValue = InputBox(languageDict("SetFuelConsumptionCnt") & " :", "Rainbow Plus")

            If IsNumeric(strValue) = True Then
                If strValue.IsUint32 = True Then
                    UInt32.TryParse(strValue, value)
                    CounterSetVal = value
                    ' &H2019 follows &H2017, and &H2018 is the address WriteEngineRunHoursUint32
                    ' writes. This handler reports input errors with an error-icon MessageBox
                    ' rather than MsgBox.
                    CounterSetAddr = &H2019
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

    ''' <summary>
    ''' Writes a 32-bit counter in three steps: unlock, send both halves in one multi-register write
    ''' set up at &amp;HC00, then write &amp;HAAAA to Addr. Each step must succeed before the next
    ''' runs, and the first failure returns False. There is no Try here, so an exception reaches the
    ''' caller.
    ''' </summary>
    Private Function WriteMainsCounters(Addr As UInt16, value As UInt32) As Boolean
        Dim retVal As Integer
        retVal = UnLockDevCnfgWrPassWord()

        If retVal = 1 Then
            ' High word goes in slot 1 and low word in slot 0: 70000 (&H11170) gives 1 in slot 1
            ' and &H1170 (4464) in slot 0.
            MBWrRegBuf(1) = (value >> 16) And &HFFFFUL
            MBWrRegBuf(0) = value And &HFFFFUL
            SetMBVars(&HC00S, &H2S, &H1S)
            retVal = GLB_WriteMultiRegister()

            If retVal = 1 Then
                ' The marker goes to the counter address only after the value write has returned
                ' 1, so a failed value write never reaches Addr.
                MBRegisterDataVar = &HAAAA
                SetMBVars(Addr, &H1S, &H1S)

                If GLB_WriteSingleRegister() > 0 Then
                    Return (True)

                Else
                    Return (False)
                End If
            Else

                Return (False)
            End If
        Else
            Return (False)
        End If
    End Function

    ''' <summary>
    ''' Follows the same unlock, value and marker sequence as WriteMainsCounters, with the address
    ''' fixed at &amp;H2018. Exceptions are caught here and reported as False.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(Hours As UInt32) As Boolean
        Dim retVal As Integer
        Try
            retVal = UnLockDevCnfgWrPassWord()

            If retVal = 1 Then

                MBWrRegBuf(1) = (Hours >> 16) And &HFFFFUL
                MBWrRegBuf(0) = Hours And &HFFFFUL

                SetMBVars(&HC00S, &H2S, &H1S)

                retVal = GLB_WriteMultiRegister()

                If retVal = 1 Then

                    MBRegisterDataVar = &HAAAA
                    SetMBVars(&H2018, &H1S, &H1S)

                    If GLB_WriteSingleRegister() > 0 Then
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
    ''' Writes a 16-bit hours value straight to &amp;H2005 in a single-register write with no unlock
    ''' step, so only 0 to 65535 can be passed.
    ''' </summary>
    Private Function WriteEngineRunHours(Hours As UInt16) As Boolean
        Try

            MBRegisterDataVar = Hours
            SetMBVars(&H2005, &H1S, &H1S)
            If GLB_WriteSingleRegister() > 0 Then
                Return (True)
            Else
                Return (False)
            End If
        Catch ex As Exception
            Return (False)
        End Try
    End Function
    ''' <summary>
    ''' Binds the output labels on three panels to slots by the number in their names, then sets
    ''' each one's function text, state text and state colour from OutCnfgPar and DigOUTSts.
    ''' </summary>
    Private Sub InitDigitalOutputScadaNames()


        Dim controlIdx As Integer = 0
        ' Adds 41 blank controls to each list (k runs 0 to 40), so slots 0 to 40 exist. Only the
        ' first list's count is checked, and a count of 40 or more adds nothing.
        If ScadaOutputControlArry.Count < 40 Then
            For k As Integer = 0 To 40
                Dim cntrl As Control = New Control
                Dim cntrlstate As Control = New Control
                ScadaOutputControlArry.Add(cntrl)
                ScadaOutputControlState.Add(cntrlstate)
            Next
        End If

        For Each cntrl As Control In Panel_Output_1.Controls

            If cntrl.Name.Contains("Lbl_Output_fnc_") Then
                ' "Lbl_Output_fnc_" and "Lbl_Output_stt_" are both 15 characters long, so the rest
                ' is the output number: Lbl_Output_stt_23 yields "23", which is converted to index
                ' 23. A suffix outside the list's range throws, and this method does not catch it.
                Dim indx As String = cntrl.Name.Substring(15, cntrl.Name.Length - 15)
                ScadaOutputControlArry(indx) = cntrl
            ElseIf cntrl.Name.Contains("Lbl_Output_stt_") Then

                Dim indx As String = cntrl.Name.Substring(15, cntrl.Name.Length - 15)
                ScadaOutputControlState(indx) = cntrl
            End If
        Next

        ' The second and third panels are bound the same way; a label found on any panel replaces
        ' the placeholder in its slot.
        For Each cntrl As Control In Panel_Output_2.Controls

            If cntrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim indx As String = cntrl.Name.Substring(15, cntrl.Name.Length - 15)
                ScadaOutputControlArry(indx) = cntrl
            ElseIf cntrl.Name.Contains("Lbl_Output_stt_") Then

                Dim indx As String = cntrl.Name.Substring(15, cntrl.Name.Length - 15)
                ScadaOutputControlState(indx) = cntrl
            End If
        Next

        For Each cntrl As Control In Panel_Output_3.Controls

            If cntrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim indx As String = cntrl.Name.Substring(15, cntrl.Name.Length - 15)
                ScadaOutputControlArry(indx) = cntrl
            ElseIf cntrl.Name.Contains("Lbl_Output_stt_") Then

                Dim indx As String = cntrl.Name.Substring(15, cntrl.Name.Length - 15)
                ScadaOutputControlState(indx) = cntrl
            End If
        Next
        ' Output idx, counted from 0 in OutCnfgPar and DigOUTSts, lands in slot idx+1, so output 0
        ' fills slot 1. A slot without a real label still holds a placeholder that is not on any
        ' form, so its text and colour are never seen.
        For idx As Integer = 0 To 39
            ScadaOutputControlArry(idx + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(idx))
            ScadaOutputControlState(idx + 1).Text = ExtDigOut_State_String(DigOUTSts(idx))
            ScadaOutputControlState(idx + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(idx))

        Next
    End Sub
End Class
End Namespace
