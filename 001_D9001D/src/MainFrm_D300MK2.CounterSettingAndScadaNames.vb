' Lets the user preset the device's 32-bit energy, fuel and engine-hour counters, request
' user-output changes, and fill the SCADA input and output tables with names and states. Most
' buttons do not talk to the device themselves. They store a value and address in
' CounterSetAddr/CounterSetVal or btnClckUserOutputsIdx, then set RequestType, RequestPending and
' FastRqstRspns for the form's request handling to act on. Engine run hours are written at once by
' an unlock, two-word write and single-register write sequence. The two Init routines map labels
' to list slots by the number at the end of each label name, then fill text and colours from
' DigINSts, DigOUTSts and OutCnfgPar, so those arrays must be loaded first.
#Region " Imports "
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Imports System.Threading.Thread
#End Region

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

#Region "Class Variables and Const"

    ''' <summary>
    ''' Output number parsed from the last clicked user-output button's name; UploadUserOutputs
    ''' passes it to SetUserOutputs.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer

    ''' <summary>
    ''' Per-input state codes, indexed 0..43 by InitDigitalInputScadaNames, so the array needs at
    ''' least 44 entries.
    ''' </summary>
    Public DigINSts() As UShort
    ''' <summary>
    ''' Per-output configuration codes used as indexes into AlarmsStringForOutPuts;
    ''' InitDigitalOutputScadaNames reads entries up to index 41.
    ''' </summary>
    Public OutCnfgPar() As UShort
    Public DigOUTSts() As UShort

    ''' <summary>
    ''' Device register that the selected counter is to be written to (8211..8215 or 8217), set by
    ''' the counter buttons together with CounterSetVal before they raise request type 13.
    ''' </summary>
    Private CounterSetAddr As UShort
    Private CounterSetVal As UInteger

    ''' <summary>
    ''' Function-name labels indexed by the number in their control name; slot 0 and any unmatched
    ''' slot hold an empty placeholder Control.
    ''' </summary>
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)


    ''' <summary>
    ''' State labels indexed the same way as the name lists, so slot n of a name list and slot n of
    ''' its state list describe the same input or output.
    ''' </summary>
    Public ScadaInputControlState As IList(Of Control)
    Public ScadaOutputControlState As IList(Of Control)

    ''' <summary>
    ''' Display text per output configuration code; an OutCnfgPar value is used directly as the
    ''' index, so each code the device reports needs an entry here.
    ''' </summary>
    Public AlarmsStringForOutPuts As List(Of String)

#End Region

#Region "User Outputs"
    ''' <summary>
    ''' Takes the output number from the part of the button name after its first 16 characters. For
    ''' example, a 17-character name ending in "3" gives index 3. It then flags a fast request of
    ''' type 17.
    ''' </summary>
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Try
            ' Names of 16 characters or fewer keep the previously stored index, but the request
            ' below is still raised.
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                Dim btnUserOutIdx As String = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                Dim btnIdx As Integer = 0
                ' The return value is ignored; a non-numeric suffix leaves btnIdx at 0, so output
                ' 0 is requested.
                Integer.TryParse(btnUserOutIdx, btnIdx)
                btnClckUserOutputsIdx = btnIdx
            End If
            RequestType = 17 'set Digital Input 
            RequestPending = True
            FastRqstRspns = True
        Catch ex As Exception
            ' On failure the pending flags are cleared so no half-prepared request is sent.
            If ShowExceptions Then MessageBox.Show("btnUserOutputClick() --> " & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub
    ''' <summary>
    ''' Sends the stored output index only while a connection is up. Errors are reported only when
    ''' ShowExceptions is set, and never rethrown.
    ''' </summary>
    Private Sub UploadUserOutputs()

        Try

            If ConnectStatus Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If

        Catch ex As Exception
            If ShowExceptions Then MsgBox("UploadUserOutputs() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' A new logo dialog is created on each click and shown modally; MBVariable.FrmLogo keeps the
    ''' last instance.
    ''' </summary>
    Private Sub UploadLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLogoToolStripMenuItem.Click

        MBVariable.FrmLogo = New frmLogo

        MBVariable.FrmLogo.ShowDialog()

    End Sub

#End Region

#Region "Counters Setting"

    ''' <summary>
    ''' Unlike the other counter buttons, this one writes the device immediately through
    ''' WriteEngineRunHoursUint32 on the UI thread and reports success or failure itself. Any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub btn_EngineRunHours_write_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_EngineRunHours_write.Click
        Try
            Dim EngineRunHoursVal As UInteger = 0
            Dim tempStr As String = InputBox(languageDict("SetEngineRunHours") + " :", "Rainbow Plus")

            ' Input is checked twice: IsNumeric rejects non-numbers, then IsUint32 rejects values
            ' outside the unsigned 32-bit range, each with its own message.
            If IsNumeric(tempStr) Then '' enter only number
                If IsUint32(tempStr) Then '' check if the number is 32 bit type
                    ' TryParse's result is not checked; the two checks above are what keep
                    ' EngineRunHoursVal from silently staying 0.
                    UInteger.TryParse(tempStr, EngineRunHoursVal) '' convert it from string to UInteger
                    ''----------------------
                    If WriteEngineRunHoursUint32(EngineRunHoursVal) Then
                        ' The message keys come from languageDict, so each key must exist in every
                        ' loaded language or the lookup throws and the catch hides it.
                        MsgBox(languageDict("CntrsSetClearMsg1")) '' Counter is set
                    Else
                        MsgBox(languageDict("CntrsSetClearMsg2")) '' Error during setting counter
                    End If
                    ''----------------------
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3")) ''Number out of bounds
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) '' Please enter a valid number.
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stages the mains total kWh value for register 8211 and raises a fast request of type 13; the
    ''' actual write happens wherever that request is handled. Exceptions are swallowed.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKWh_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim ValReadFrmMdbs As UInteger = 0
            Dim tempStr As String = InputBox(languageDict("SetMainsTotalKWh") + " :", "Rainbow Plus")

            If IsNumeric(tempStr) Then '' enter only number
                If IsUint32(tempStr) Then '' check if the number is 16 bit type
                    UInteger.TryParse(tempStr, ValReadFrmMdbs) '' convert it from string to UInteger
                    ' CounterSetVal and CounterSetAddr are shared by every counter button, so a
                    ' second click before the request is served overwrites the first value.
                    CounterSetVal = ValReadFrmMdbs
                    ' The counter registers run 8211..8215 and 8217. 8216 is written directly by
                    ' WriteEngineRunHoursUint32, not through this request path.
                    CounterSetAddr = 8211
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3")) ''Number out of bounds -> (0 : 65535)
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) '' Please enter a valid number.
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same staging pattern as Btn_SetMainsTotalKWh_Click, targeting register 8212.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhInd_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Try
            Dim ValReadFrmMdbs As UInteger = 0
            Dim tempStr As String = InputBox(languageDict("SetMainsTotalKVArh(Ind)") + " :", "Rainbow Plus")

            If IsNumeric(tempStr) Then '' enter only number
                If IsUint32(tempStr) Then '' check if the number is 16 bit type
                    UInteger.TryParse(tempStr, ValReadFrmMdbs) '' convert it from string to UInteger

                    CounterSetVal = ValReadFrmMdbs
                    CounterSetAddr = 8212
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3")) ''Number out of bounds -> (0 : 65535)
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) '' Please enter a valid number.
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same staging pattern, targeting register 8213.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhCap_Click(sender As Object, e As EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Try
            Dim ValReadFrmMdbs As UInteger = 0
            Dim tempStr As String = InputBox(languageDict("SetMainsTotalKVArh(Cap)") + " :", "Rainbow Plus")

            If IsNumeric(tempStr) Then '' enter only number
                If IsUint32(tempStr) Then '' check if the number is 16 bit type
                    UInteger.TryParse(tempStr, ValReadFrmMdbs) '' convert it from string to UInteger

                    CounterSetVal = ValReadFrmMdbs
                    CounterSetAddr = 8213
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3")) ''Number out of bounds -> (0 : 65535)
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) '' Please enter a valid number.
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same staging pattern, targeting register 8214.
    ''' </summary>
    Private Sub Btn_SetExportedKWh_Click(sender As Object, e As EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim ValReadFrmMdbs As UInteger = 0
            Dim tempStr As String = InputBox(languageDict("SetExportedKWh") + " :", "Rainbow Plus")

            If IsNumeric(tempStr) Then '' enter only number
                If IsUint32(tempStr) Then '' check if the number is 16 bit type
                    UInteger.TryParse(tempStr, ValReadFrmMdbs) '' convert it from string to UInteger

                    CounterSetVal = ValReadFrmMdbs
                    CounterSetAddr = 8214
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3")) ''Number out of bounds -> (0 : 65535)
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) '' Please enter a valid number.
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same staging pattern, targeting register 8215.
    ''' </summary>
    Private Sub Btn_SetFuelCounter_Click(sender As Object, e As EventArgs) Handles Btn_SetFuelCounter.Click
        Try
            Dim ValReadFrmMdbs As UInteger = 0
            Dim tempStr As String = InputBox(languageDict("SetFuelFillingCnt") + " :", "Rainbow Plus")

            If IsNumeric(tempStr) Then '' enter only number
                If IsUint32(tempStr) Then '' check if the number is 16 bit type
                    UInteger.TryParse(tempStr, ValReadFrmMdbs) '' convert it from string to UInteger

                    CounterSetVal = ValReadFrmMdbs
                    CounterSetAddr = 8215
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3")) ''Number out of bounds -> (0 : 65535)
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) '' Please enter a valid number.
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same staging pattern, targeting register 8217. Only this handler uses MessageBox with an
    ''' error icon and an explicit title for its validation messages.
    ''' </summary>
    Private Sub Btn_SetFuelConsumption_Click(sender As Object, e As EventArgs) Handles Btn_SetFuelConsumption.Click
        Try
            Dim ValReadFrmMdbs As UInteger = 0
            Dim tempStr As String = InputBox(languageDict("SetFuelConsumptionCnt") + " :", "Rainbow Plus")

            If IsNumeric(tempStr) Then '' enter only number
                If IsUint32(tempStr) Then '' check if the number is 16 bit type
                    UInteger.TryParse(tempStr, ValReadFrmMdbs) '' convert it from string to UInteger

                    CounterSetVal = ValReadFrmMdbs
                    CounterSetAddr = 8217
                    RequestType = 13
                    RequestPending = True
                    FastRqstRspns = True
                Else
                    MessageBox.Show(languageDict("CntrsSetClearMsg3"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error) ''Number out of bounds -> (0 : 65535)
                End If
            Else
                MessageBox.Show(languageDict("CntrsSetClearMsg4"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error) '' Please enter a valid number.
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only if all three steps report 1: the config-write unlock, the two-word value
    ''' write and the single-register write. The first failing step returns False and skips the
    ''' rest. There is no Try here, so exceptions reach the caller.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UInt16, ByVal value As UInt32) As Boolean
        Dim tempInt As Integer

        '' Unlock Registers Write
        tempInt = UnLockDevCnfgWrPassWord()
        ' The unlock must succeed before anything is written; a result other than 1 ends the
        ' sequence.
        If tempInt = 1 Then
            '' Write Multi Register
            MBWrRegBuf(1) = (value >> 16) And 65535
            ' Splits the 32-bit value into two 16-bit words, high word in slot 1 and low word in
            ' slot 0. For example, 70000 (hex 11170) gives slot 1 = 1 and slot 0 = hex 1170 =
            ' 4464.
            MBWrRegBuf(0) = value And 65535
            ' Sets up a two-register write starting at 3072, so the words in MBWrRegBuf land in
            ' registers 3072 and 3073.
            SetMBVars(3072, 2, 1)
            tempInt = Glb_WriteMultiRegister()
            If tempInt = 1 Then
                '' Write Single Register
                MBRegisterDataVar = &HAAAA
                ' The fixed hex AAAA word is written to the counter's own register only after the
                ' value is in 3072/3073, so this order must be kept.
                SetMBVars(Addr, 1, 1)

                ' The function's result is the result of this last write alone, since the earlier
                ' steps already returned on failure.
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
    ''' Same unlock, two-word and AAAA sequence as WriteMainsCounters, fixed to register 8216. Any
    ''' exception is turned into False instead of being propagated.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        Dim tempInt As Integer

        Try

            '' Unlock Registers Write
            tempInt = UnLockDevCnfgWrPassWord()
            If tempInt = 1 Then

                '' Write Multi Register
                MBWrRegBuf(1) = (Hours >> 16) And 65535
                ' Low 16 bits go to slot 0 and high 16 bits to slot 1. For example, 100000 hours
                ' (hex 186A0) gives slot 1 = 1 and slot 0 = hex 86A0 = 34464.
                MBWrRegBuf(0) = Hours And 65535
                SetMBVars(3072, 2, 1)
                tempInt = Glb_WriteMultiRegister()
                If tempInt = 1 Then

                    '' Write Single Register
                    MBRegisterDataVar = &HAAAA
                    ' 8216 lies inside the counter register range that the staged buttons use
                    ' (8211..8217).
                    SetMBVars(8216, 1, 1)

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

    ''' <summary>
    ''' Writes a 16-bit hour value straight to register 8197 with a single write, without the unlock
    ''' step and without the 3072 staging registers. It is not called from the shown handlers.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean

        Try
            MBRegisterDataVar = Hours
            SetMBVars(8197, 1, 1)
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


#Region "Init Scada Labels"

    ''' <summary>
    ''' Builds the output name and state lists from the three output panels, then labels slots 1..40
    ''' from OutCnfgPar and DigOUTSts. The arrays must hold at least 42 entries, because slot 40
    ''' reads entry 41.
    ''' </summary>
    Private Sub InitDigitalOutputScadaNames()

        Dim tlbl As Control
        Dim tlblState As Control
        Dim index As Integer
        Dim tempColor As System.Drawing.Color

        ' The lists grow only when they are short, adding 41 placeholders (slots 0..40). A later
        ' call finds 41 entries and only reassigns slots from the panels.
        If ScadaOutputControlArry.Count < 40 Then
            For index = 0 To 40
                tlbl = New Control
                tlblState = New Control
                ScadaOutputControlArry.Add(tlbl)
                ScadaOutputControlState.Add(tlblState)
            Next
        End If

        ' Labels are matched by name, and the text after the first 15 characters becomes the slot.
        ' "Lbl_Output_fnc_12" fills ScadaOutputControlArry(12); the string is converted to an
        ' integer index implicitly.
        For Each comp As Control In Panel_Output_1.Controls

            If comp.Name.Contains("Lbl_Output_fnc_") Then
                ' A matching name must start with the prefix and end in a number from 0 to 40, or
                ' the conversion or list index throws; nothing here catches it.
                Dim Idx As String = comp.Name.Substring(15, comp.Name.Length - 15)
                ScadaOutputControlArry(Idx) = comp

            ElseIf comp.Name.Contains("Lbl_Output_stt_") Then
                Dim Idx As String = comp.Name.Substring(15, comp.Name.Length - 15)
                ScadaOutputControlState(Idx) = comp

            End If

        Next

        ' Panel_Output_2 uses the same naming rule; a label number repeated across panels keeps
        ' the last one visited.
        For Each comp As Control In Panel_Output_2.Controls

            If comp.Name.Contains("Lbl_Output_fnc_") Then
                Dim Idx As String = comp.Name.Substring(15, comp.Name.Length - 15)
                ScadaOutputControlArry(Idx) = comp

            ElseIf comp.Name.Contains("Lbl_Output_stt_") Then
                Dim Idx As String = comp.Name.Substring(15, comp.Name.Length - 15)
                ScadaOutputControlState(Idx) = comp

            End If

        Next

        ' Panel_Output_3 uses the same naming rule as the other two panels.
        For Each comp As Control In Panel_Output_3.Controls

            If comp.Name.Contains("Lbl_Output_fnc_") Then
                Dim Idx As String = comp.Name.Substring(15, comp.Name.Length - 15)
                ScadaOutputControlArry(Idx) = comp

            ElseIf comp.Name.Contains("Lbl_Output_stt_") Then
                Dim Idx As String = comp.Name.Substring(15, comp.Name.Length - 15)
                ScadaOutputControlState(Idx) = comp

            End If

        Next


        '' read current  config Labels
        Dim tempIdx As Integer = 0

        ' Slot n shows data entry n-1 for the first six. From slot 7 on, entries are read at
        ' outputIdx+2, so slot 40 reads entry 41.
        For outputIdx As Integer = 0 To 39
            ' This branch and the next do the same thing; both show the first six outputs from
            ' entries 0..5.
            If outputIdx < 4 Then '' relay 1 --> 3
                ScadaOutputControlArry(outputIdx + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(outputIdx))
                ScadaOutputControlState(outputIdx + 1).Text = ExtDigOut_State_String(DigOUTSts(outputIdx))
                ScadaOutputControlState(outputIdx + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(outputIdx))
            ElseIf outputIdx < 6 Then '' relay4 --> 5
                ScadaOutputControlArry(outputIdx + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(outputIdx))
                ScadaOutputControlState(outputIdx + 1).Text = ExtDigOut_State_String(DigOUTSts(outputIdx))
                ScadaOutputControlState(outputIdx + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(outputIdx))
            Else '' load shed 1 --> 8
                ' For outputs from index 6 on, the data index is shifted by 2. For example,
                ' outputIdx 6 fills slot 7 from entry 8, so entries 6 and 7 are never shown.
                ScadaOutputControlArry(outputIdx + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(outputIdx + 2))
                ScadaOutputControlState(outputIdx + 1).Text = ExtDigOut_State_String(DigOUTSts(outputIdx + 2))
                ScadaOutputControlState(outputIdx + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(outputIdx + 2))
            End If
        Next

    End Sub
    ''' <summary>
    ''' Builds the input name and state lists from input panels 1, 3, 4, 5 and 6, then fills slots
    ''' from CheckDigitalInputScadaName and DigINSts. DigINSts must hold at least 44 entries.
    ''' </summary>
    Private Sub InitDigitalInputScadaNames()

        Dim tlbl As Control
        Dim tlblState As Control
        Dim index As Integer
        Dim tempColor As System.Drawing.Color

        ' Adds 45 placeholders (slots 0..44) when the lists are short; repeat calls reuse them.
        If ScadaInputControlArry.Count < 44 Then
            For index = 0 To 44

                tlbl = New Control
                tlblState = New Control
                ScadaInputControlArry.Add(tlbl)
                ScadaInputControlState.Add(tlblState)
            Next
        End If

        For Each comp As Control In Panel_Input_1.Controls
            If comp.Name.Contains("Lbl_Input_fnc_") Then
                ' The prefix "Lbl_Input_fnc_" is 14 characters, so the slot is the number after
                ' it. "Lbl_Input_fnc_9" goes to slot 9.
                Dim Idx As String = comp.Name.Substring(14, comp.Name.Length - 14)
                ' As with outputs, the suffix must be a number in 0..44 or the assignment throws.
                ScadaInputControlArry(Idx) = comp
            ElseIf comp.Name.Contains("Lbl_Input_stt_") Then
                Dim Idx As String = comp.Name.Substring(14, comp.Name.Length - 14)
                ScadaInputControlState(Idx) = comp
            End If
        Next

        For Each comp As Control In Panel_Input_3.Controls
            If comp.Name.Contains("Lbl_Input_fnc_") Then
                Dim Idx As String = comp.Name.Substring(14, comp.Name.Length - 14)
                ScadaInputControlArry(Idx) = comp
            ElseIf comp.Name.Contains("Lbl_Input_stt_") Then
                Dim Idx As String = comp.Name.Substring(14, comp.Name.Length - 14)
                ScadaInputControlState(Idx) = comp
            End If
        Next

        For Each comp As Control In Panel_Input_4.Controls
            If comp.Name.Contains("Lbl_Input_fnc_") Then
                Dim Idx As String = comp.Name.Substring(14, comp.Name.Length - 14)
                ScadaInputControlArry(Idx) = comp
            ElseIf comp.Name.Contains("Lbl_Input_stt_") Then
                Dim Idx As String = comp.Name.Substring(14, comp.Name.Length - 14)
                ScadaInputControlState(Idx) = comp
            End If
        Next

        For Each comp As Control In Panel_Input_5.Controls
            If comp.Name.Contains("Lbl_Input_fnc_") Then
                Dim Idx As String = comp.Name.Substring(14, comp.Name.Length - 14)
                ScadaInputControlArry(Idx) = comp
            ElseIf comp.Name.Contains("Lbl_Input_stt_") Then
                Dim Idx As String = comp.Name.Substring(14, comp.Name.Length - 14)
                ScadaInputControlState(Idx) = comp
            End If
        Next

        For Each comp As Control In Panel_Input_6.Controls
            If comp.Name.Contains("Lbl_Input_fnc_") Then
                Dim Idx As String = comp.Name.Substring(14, comp.Name.Length - 14)
                ScadaInputControlArry(Idx) = comp
            ElseIf comp.Name.Contains("Lbl_Input_stt_") Then
                Dim Idx As String = comp.Name.Substring(14, comp.Name.Length - 14)
                ScadaInputControlState(Idx) = comp
            End If
        Next

        ' Names always go to slot index+1. State placement depends on DeviceType: on D300, entries
        ' 0..11 use the internal input strings and colours and 12..43 use the extended ones, all
        ' in slot index+1.
        For index = 0 To 43
            '' input name  
            ScadaInputControlArry(index + 1).Text = CheckDigitalInputScadaName(index)
            '' input state and assign to panel2's table 
            If (DeviceType = E_DeviceTyp.D300) Then
                ' On D300, slot 13 onward shows extended inputs, starting at entry 12.
                If index < 12 Then
                    ScadaInputControlState(index + 1).Text = DigINStsStr(DigINSts(index))
                    ScadaInputControlState(index + 1).BackColor = DigINStsColor(DigINSts(index))
                Else
                    ScadaInputControlState(index + 1).Text = ExtDigIn_State_String(DigINSts(index))
                    ScadaInputControlState(index + 1).BackColor = ExtDigIn_State_Color(DigINSts(index))
                End If
            Else
                ' On other devices only 8 inputs are internal; entries 8..39 are pushed 4 slots
                ' further, so entry 8 lands in slot 13, the same first extended slot as on D300.
                If index < 8 Then
                    ScadaInputControlState(index + 1).Text = DigINStsStr(DigINSts(index))
                    ScadaInputControlState(index + 1).BackColor = DigINStsColor(DigINSts(index))
                ElseIf index < 40 Then
                    ' States for slots 9..12 are not updated here on non-D300 devices, and entries
                    ' 40..43 get no state, since index+5 would pass the last slot, 44.
                    ScadaInputControlState(index + 1 + 4).Text = ExtDigIn_State_String(DigINSts(index))
                    ScadaInputControlState(index + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(index))
                End If
            End If

        Next

    End Sub


#End Region

End Class
End Namespace
