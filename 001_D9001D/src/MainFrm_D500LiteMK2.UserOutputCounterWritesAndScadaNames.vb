' Handles this form's writes to the connected device and fills the SCADA input and output panels.
' The user-output buttons and most counter buttons do not write directly. They store an output
' index or an address/value pair in fields, then set RequestType (17 for user outputs, 13 for
' counters) together with RequestPending and FastRqstRspns so the transfer happens after the
' handler returns; UploadUserOutputs, for example, sends the stored button index. The engine run
' hours button writes at once through WriteEngineRunHoursUint32. Counter writes follow one
' sequence: unlock the configuration password, write the 32-bit value as two registers at 0x0C00,
' then write 0xAAAA to the counter's own register. The two Init...ScadaNames methods place the
' panels' named labels into list slots by the number in each label's name, then set each slot's
' text and colour from the configuration and status arrays.
Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits Form

    ''' <summary>
    ''' Output number parsed from the last clicked user-output button's name; UploadUserOutputs
    ''' later passes it to SetUserOutputs.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer
    ''' <summary>
    ''' Status codes per device input index. InitDigitalInputScadaNames reads indices 0 to 43 when
    ''' DeviceType is 1 and 0 to 39 otherwise.
    ''' </summary>
    Public DigINSts() As UShort
    ''' <summary>
    ''' Status codes per device output index. InitDigitalOutputScadaNames reads indices 0 to 5 and 8
    ''' to 41 and skips 6 and 7.
    ''' </summary>
    Public DigOUTSts() As UShort
    ''' <summary>
    ''' Set together by the click handlers: RequestType names the queued request (13 for a counter
    ''' set, 17 for a user output) and RequestPending marks that one is waiting.
    ''' </summary>
    Public RequestPending As Boolean
    Public RequestType As Integer
    ''' <summary>
    ''' Register and value chosen by the last counter button, kept so the queued request can be
    ''' carried out after the handler returns. Each button overwrites both fields, so a second click
    ''' before the write replaces the first.
    ''' </summary>
    Private CounterSetAddr As UInt16
    Private CounterSetVal As UInt32
    ''' <summary>
    ''' Each list is indexed by the 1-based on-screen slot number. Slot 0 stays a placeholder
    ''' because the refresh loops write slots from 1 upward.
    ''' </summary>
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    Public ScadaInputControlState As IList(Of Control)
    Public ScadaOutputControlState As IList(Of Control)
    ''' <summary>
    ''' Display text for each output function code, indexed by the value OutCnfgPar holds for that
    ''' output.
    ''' </summary>
    Public AlarmsStringForOutPuts As List(Of String)

    ''' <summary>
    ''' Call this function when a button is clicked on
    ''' </summary>
    ''' <param name="btnClickedUserOutput">The clicked UserOutput button.</param>
    ''' <remarks></remarks>
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Try
            ' Button names carry the output number after a 16-character prefix. A name of 16
            ' characters or fewer keeps the previous index, and the request is still queued.
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                Dim tmpStr As String = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length() - 16)
                Dim UserOutputIDX As Integer = 0
                ' TryParse's result is ignored, so a non-numeric suffix stores index 0.
                Integer.TryParse(tmpStr, UserOutputIDX)
                btnClckUserOutputsIdx = UserOutputIDX
            End If
            ' The user-output request is queued here rather than written, and FastRqstRspns is
            ' raised along with it.
            RequestType = 17
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Catch ex As Exception
            If DebugMode Then MessageBox.Show("btnUserOutputClick() --> " + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On an exception both flags are cleared so that no half-prepared request stays
            ' queued.
            RequestPending = False
            MBVariable.FastRqstRspns = False
        End Try

    End Sub

    Private Sub UploadUserOutputs()
        Try
            ' Nothing is sent while disconnected, and the stored index is left unchanged.
            If MBVariable.ConnectStatus Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If
        Catch ex As Exception
            If DebugMode Then MsgBox("UploadUserOutputs() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    Private Sub UploadLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLogoToolStripMenuItem.Click
        ' Any earlier logo form is disposed before a new one is created, so MBVariable.FrmLogo
        ' holds a single instance. ShowDialog blocks until that form closes.
        If MBVariable.FrmLogo IsNot Nothing Then MBVariable.FrmLogo.Dispose()
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.ShowDialog()
    End Sub


    Private Sub btn_EngineRunHours_write_Click(sender As Object, e As EventArgs) Handles btn_EngineRunHours_write.Click
        Try
            Dim _input As String
            Dim InpValue As UInt32 = 0

            ' InputBox returns an empty string on Cancel, which fails IsNumeric and shows message
            ' 4.
            _input = InputBox(languageDict("SetEngineRunHours") + " :", "Rainbow Plus")

            ' Input must pass IsNumeric (otherwise message 4) and then IsUint32 (otherwise message
            ' 3) before it is parsed.
            If IsNumeric(_input) Then
                If IsUint32(_input) Then
                    UInt32.TryParse(_input, InpValue)
                    ' Unlike the other counters, this write runs at once, so the user sees message
                    ' 1 on success or message 2 on failure before the handler returns.
                    If WriteEngineRunHoursUint32(InpValue) Then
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



#Region "Mains Counters Button Controls"
    ''' <summary>
    ''' Every counter handler in this region follows the same steps: validate, store the value and
    ''' register address, then queue request type 13. Only the prompt and the address differ, and
    ''' any exception is discarded without a message.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKWh_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim _input As String
            Dim InpValue As UInt32 = 0

            _input = InputBox(languageDict("SetMainsTotalKWh") + " :", "Rainbow Plus")
            If IsNumeric(_input) Then
                If IsUint32(_input) Then
                    UInt32.TryParse(_input, InpValue)
                    CounterSetVal = InpValue
                    ' Each counter has its own register. This region uses 0x2013 to 0x2017 and
                    ' 0x2019, and 0x2018 is used by the engine run hours write.
                    CounterSetAddr = &H2013 '8211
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
            Dim _input As String
            Dim InpValue As UInt32 = 0

            _input = InputBox(languageDict("SetMainsTotalKVArh(Ind)") + " :", "Rainbow Plus")
            If IsNumeric(_input) Then
                If IsUint32(_input) Then
                    UInt32.TryParse(_input, InpValue)
                    CounterSetVal = InpValue
                    CounterSetAddr = &H2014 '8212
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
            Dim _input As String
            Dim InpValue As UInt32 = 0

            _input = InputBox(languageDict("SetMainsTotalKVArh(Cap)") + " :", "Rainbow Plus")
            If IsNumeric(_input) Then
                If IsUint32(_input) Then
                    UInt32.TryParse(_input, InpValue)
                    CounterSetVal = InpValue
                    CounterSetAddr = &H2015 '8213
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
            Dim _input As String
            Dim InpValue As UInt32 = 0

            _input = InputBox(languageDict("SetExportedKWh") + " :", "Rainbow Plus")
            If IsNumeric(_input) Then
                If IsUint32(_input) Then
                    UInt32.TryParse(_input, InpValue)
                    CounterSetVal = InpValue
                    CounterSetAddr = &H2016 '8214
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
            Dim _input As String
            Dim InpValue As UInt32 = 0

            _input = InputBox(languageDict("SetFuelFillingCnt") + " :", "Rainbow Plus")
            If IsNumeric(_input) Then
                If IsUint32(_input) Then
                    UInt32.TryParse(_input, InpValue)
                    CounterSetVal = InpValue
                    CounterSetAddr = &H2017 '8215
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
            Dim _input As String
            Dim InpValue As UInt32 = 0

            _input = InputBox(languageDict("SetFuelConsumptionCnt") + " :", "Rainbow Plus")
            If IsNumeric(_input) Then
                If IsUint32(_input) Then
                    UInt32.TryParse(_input, InpValue)
                    CounterSetVal = InpValue
                    ' This handler reports input errors with MessageBox and an error icon instead
                    ' of MsgBox.
                    CounterSetAddr = &H2019 '8217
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
    ''' Returns True only when the password unlock and both register writes each return 1. The first
    ''' step that returns anything else stops the sequence with False. There is no Try here, so
    ''' exceptions reach the caller.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UInt16, ByVal value As UInt32) As Boolean
        Dim tmp As Integer = UnLockDevCnfgWrPassWord()

        If tmp = 1 Then
            ' Splits the 32-bit value into the high word in buffer slot 1 and the low word in slot
            ' 0. For 70000 (0x00011170), slot 1 gets 0x0001 and slot 0 gets 0x1170.
            MBWrRegBuf(1) = CType(value >> 16 And &HFFFFUL, UInt16)
            MBWrRegBuf(0) = CType(value And &HFFFFUL, UInt16)
            ' The value is written first as two registers at 0x0C00.
            SetMBVars(&HC00, 2, 1)
            tmp = Glb_WriteMultiRegister()
            If tmp = 1 Then
                ' Only 0xAAAA is written to the counter's own register Addr; the value itself
                ' never goes to Addr.
                MBRegisterDataVar = &HAAAA
                SetMBVars(Addr, 1, 1)
                If Glb_WriteSingleRegister() = 1 Then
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
    ''' Set Engine Run Hours - UInt32
    ''' </summary>
    ''' <param name="Hours"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        Try
            ' Same unlock, 0x0C00 and 0xAAAA sequence as WriteMainsCounters, fixed to register
            ' 0x2018. Any exception returns False.
            Dim tmp As Integer = UnLockDevCnfgWrPassWord()

            If tmp = 1 Then
                MBWrRegBuf(1) = CType(Hours >> 16 And &HFFFFUL, UInt16)
                MBWrRegBuf(0) = CType(Hours And &HFFFFUL, UInt16)
                SetMBVars(&HC00, 2, 1)
                tmp = Glb_WriteMultiRegister()
                If tmp = 1 Then
                    MBRegisterDataVar = &HAAAA
                    SetMBVars(&H2018, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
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

    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean
        Try
            ' This 16-bit path writes the hours straight into register 0x2005 with one
            ' single-register write. It does no password unlock and no 0x0C00 write.
            MBRegisterDataVar = Hours
            SetMBVars(&H2005, 1, 1)
            If Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region


#Region "RefreshInputsOutputs"

    ''' <summary>
    ''' Set ScadaOutputControlArry and ScadaOutputControlState subcontrols inside panels.
    ''' Set ScadaOutputControlState background color 
    ''' </summary>
    Private Sub InitDigitalOutputScadaNames()
        Dim i As Integer = 0
        ' When fewer than 40 entries exist, both lists are padded with 41 placeholders (indices 0
        ' to 40) so the slot assignments below stay in range.
        If ScadaOutputControlArry.Count < 40 Then
            For i = 0 To 40
                Dim tempDigitalOutputControl As New Control
                Dim tempDigitalOutputStateControl As New Control
                ScadaOutputControlArry.Add(tempDigitalOutputControl)
                ScadaOutputControlState.Add(tempDigitalOutputStateControl)
            Next
        End If

        ' All three panels are scanned the same way. A label lands in the slot its name gives,
        ' whichever panel it sits in.
        For Each ctrl As Control In Panel_Output_1.Controls
            If ctrl.Name.Contains("Lbl_Output_fnc_") Then
                ' The text after the 15-character prefix is the slot number, so Lbl_Output_fnc_12
                ' fills slot 12. CType throws if that text is not a whole number.
                Dim n As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlArry(CType(n, Integer)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Output_stt_") Then
                Dim n As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlState(CType(n, Integer)) = ctrl
            End If
        Next

        For Each ctrl As Control In Panel_Output_2.Controls
            If ctrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim n As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlArry(CType(n, Integer)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Output_stt_") Then
                Dim n As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlState(CType(n, Integer)) = ctrl
            End If
        Next

        For Each ctrl As Control In Panel_Output_3.Controls
            If ctrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim n As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlArry(CType(n, Integer)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Output_stt_") Then
                Dim n As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlState(CType(n, Integer)) = ctrl
            End If
        Next

        ' Screen slots are 1-based and device indices are not contiguous. Slots 1 to 6 read
        ' indices 0 to 5, and slot 7 onward reads i+2, so slot 40 reads index 41.
        For i = 0 To 39
            If i < 4 Then
                ' The function label shows the output's configured code looked up in
                ' AlarmsStringForOutPuts. The state label's text and colour come from that
                ' output's status code.
                ScadaOutputControlArry(i + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(i))
                ScadaOutputControlState(i + 1).Text = ExtDigOut_State_String(DigOUTSts(i))
                ScadaOutputControlState(i + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(i))
            ElseIf i < 6 Then
                ScadaOutputControlArry(i + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(i))
                ScadaOutputControlState(i + 1).Text = ExtDigOut_State_String(DigOUTSts(i))
                ScadaOutputControlState(i + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(i))
            Else
                ScadaOutputControlArry(i + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(i + 2))
                ScadaOutputControlState(i + 1).Text = ExtDigOut_State_String(DigOUTSts(i + 2))
                ScadaOutputControlState(i + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(i + 2))
            End If

        Next




    End Sub

    Private Sub InitDigitalInputScadaNames()
        Dim i As Integer = 0
        ' When fewer than 44 entries exist, both lists are padded with 45 placeholders (indices 0
        ' to 44), covering every slot up to 44 that is used below.
        If ScadaInputControlArry.Count < 44 Then
            For i = 0 To 44
                Dim tempDigitalInputControl As New Control
                Dim tempDigitalInputStateControl As New Control
                ScadaInputControlArry.Add(tempDigitalInputControl)
                ScadaInputControlState.Add(tempDigitalInputStateControl)
            Next
        End If

        ' Panels 1, 3, 4, 5 and 6 are scanned. The suffix after the 14-character prefix gives the
        ' slot, so Lbl_Input_stt_7 fills state slot 7.
        For Each ctrl As Control In Panel_Input_1.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim n As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlArry(CType(n, Integer)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim n As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlState(CType(n, Integer)) = ctrl
            End If
        Next

        For Each ctrl As Control In Panel_Input_3.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim n As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlArry(CType(n, Integer)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim n As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlState(CType(n, Integer)) = ctrl
            End If
        Next

        For Each ctrl As Control In Panel_Input_4.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim n As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlArry(CType(n, Integer)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim n As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlState(CType(n, Integer)) = ctrl
            End If
        Next

        For Each ctrl As Control In Panel_Input_5.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim n As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlArry(CType(n, Integer)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim n As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlState(CType(n, Integer)) = ctrl
            End If
        Next

        For Each ctrl As Control In Panel_Input_6.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim n As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlArry(CType(n, Integer)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim n As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlState(CType(n, Integer)) = ctrl
            End If
        Next

        For i = 0 To 43

            ' Names are set for all 44 slots whatever the device type.
            ScadaInputControlArry(i + 1).Text = CheckDigitalInputScadaName(i)

            ' With DeviceType 1, inputs 0 to 11 use the built-in status strings and colours and
            ' inputs 12 to 43 use the extension ones, each shown in slot i+1.
            If DeviceType = 1 Then
                If i < 12 Then
                    ScadaInputControlState(i + 1).Text = DigINStsStr(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = DigINStsColor(DigINSts(i))
                Else
                    ScadaInputControlState(i + 1).Text = ExtDigIn_State_String(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = ExtDigIn_State_Color(DigINSts(i))
                End If
            Else
                ' Other devices have 8 built-in inputs. Extension inputs 8 to 39 shift four slots,
                ' so input 8 shows in slot 13 and input 39 in slot 44. State slots 9 to 12 are not
                ' updated, and inputs 40 to 43 get no state shown.
                If i < 8 Then
                    ScadaInputControlState(i + 1).Text = DigINStsStr(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = DigINStsColor(DigINSts(i))
                ElseIf i < 40 Then
                    ScadaInputControlState(i + 1 + 4).Text = ExtDigIn_State_String(DigINSts(i))
                    ScadaInputControlState(i + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(i))
                End If
            End If
        Next

    End Sub


#End Region


End Class
End Namespace
