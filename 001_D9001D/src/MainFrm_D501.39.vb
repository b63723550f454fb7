' Handlers in this part of the main form let the user rename the user relay outputs, trigger a
' user output, set the device's energy, fuel and engine-hour counters, and fill the SCADA pages'
' input and output labels. The counter and user-output buttons only validate input, store the
' value and register address in fields, set RequestType and raise RequestPending and FastRqstRspns
' rather than writing anything. Engine run hours are written at once through
' WriteEngineRunHoursUint32. WriteMainsCounters and WriteEngineRunHoursUint32 share one write
' sequence: unlock, write the 32-bit value to the two registers at 3072, then write &HAAAA to the
' target address. The SCADA init methods pad the control lists, map labels to list slots by the
' number at the end of each label name, then copy names, state texts and colours into them.
Imports DK_MultiControls.InputBoxValidation
Imports System.IO.Ports
Imports System.Resources
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Imports System.Data.OleDb
Imports System.Data.SqlClient

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relay number taken from the last clicked user output button, kept for UploadUserOutputs; it
    ''' keeps its old value if the clicked button's name has no suffix.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer

#Region "Variables"

    ''' <summary>
    ''' Selects the pending request: 17 after a user output button click, 13 after a counter set
    ''' button.
    ''' </summary>
    Public RequestType As Integer
    ''' <summary>
    ''' Register address of the counter chosen by the last counter set button, such as 8211 for
    ''' mains total kWh; always set together with CounterSetVal before RequestPending is raised.
    ''' </summary>
    Private CounterSetAddr As UShort
    Private CounterSetVal As UInt32
    ''' <summary>
    ''' The four SCADA lists are indexed by the number at the end of each label's name, so slot 0 is
    ''' never filled from the form and the fill loops start at slot 1.
    ''' </summary>
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    Public ScadaInputControlState As IList(Of Control)
    Public ScadaOutputControlState As IList(Of Control)
    ''' <summary>
    ''' Looked up by each output's configured function code in OutCnfgPar to get that output's
    ''' display name.
    ''' </summary>
    Public AlarmsStringForOutPuts As New List(Of String)
#End Region

#Region "User Outputs Update Names"
    ''' <summary>
    ''' Every label name here has the 16-character prefix "lbl_UserOutputs_", so the rest of the
    ''' name is the relay number; for example "lbl_UserOutputs_12" gives "12" and stores the typed
    ''' name in UserRelay12.
    ''' </summary>
    Private Sub UserOutputs_SetLabelNames(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _
lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick,
lbl_UserOutputs_4.MouseDoubleClick, lbl_UserOutputs_5.MouseDoubleClick, lbl_UserOutputs_6.MouseDoubleClick,
lbl_UserOutputs_7.MouseDoubleClick, lbl_UserOutputs_8.MouseDoubleClick, lbl_UserOutputs_9.MouseDoubleClick,
lbl_UserOutputs_10.MouseDoubleClick, lbl_UserOutputs_11.MouseDoubleClick, lbl_UserOutputs_12.MouseDoubleClick, lbl_UserOutputs_13.MouseDoubleClick, lbl_UserOutputs_14.MouseDoubleClick, lbl_UserOutputs_15.MouseDoubleClick, lbl_UserOutputs_16.MouseDoubleClick
        Try
            Dim Control As Control = CType(sender, Control)
            If Control.Name.Length > 16 Then
                Dim temp1 As String = Control.Name.ToString.Substring(16, Control.Name.ToString.Length - 16)
                Dim temp2 As Integer = 0
                Dim strConstruct As String = ""

                ' On a failed parse temp2 stays 0, which matches no Case, so nothing is stored but
                ' the refresh still runs.
                Int32.TryParse(temp1, temp2)
                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                strConstruct = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                ' Exit Try also skips the label refresh below, so a cancelled prompt changes
                ' nothing on screen.
                If String.IsNullOrEmpty(strConstruct) Then Exit Try
                Select Case temp2
                    Case 1 : My.Settings.UserRelay1 = strConstruct
                    Case 2 : My.Settings.UserRelay2 = strConstruct
                    Case 3 : My.Settings.UserRelay3 = strConstruct
                    Case 4 : My.Settings.UserRelay4 = strConstruct
                    Case 5 : My.Settings.UserRelay5 = strConstruct
                    Case 6 : My.Settings.UserRelay6 = strConstruct
                    Case 7 : My.Settings.UserRelay7 = strConstruct
                    Case 8 : My.Settings.UserRelay8 = strConstruct
                    Case 9 : My.Settings.UserRelay9 = strConstruct
                    Case 10 : My.Settings.UserRelay10 = strConstruct
                    Case 11 : My.Settings.UserRelay11 = strConstruct
                    Case 12 : My.Settings.UserRelay12 = strConstruct
                    Case 13 : My.Settings.UserRelay13 = strConstruct
                    Case 14 : My.Settings.UserRelay14 = strConstruct
                    Case 15 : My.Settings.UserRelay15 = strConstruct
                    Case 16 : My.Settings.UserRelay16 = strConstruct

                End Select


            End If
            ' Runs after any stored name, and also when the name is too short to hold a relay
            ' number.
            Call UserOutputsLabel_updateNames()
        Catch ex As Exception
            If (False) Then MsgBox("UserOutputs_SetLabelNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same 16-character prefix rule as the label handler to pick the relay number, then
    ''' queues request 17. The relay itself is sent by UploadUserOutputs.
    ''' </summary>
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As System.Windows.Forms.Button)
        Try
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                Dim temp1 As String = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                Dim temp2 As Integer = 0
                Int32.TryParse(temp1, temp2)
                btnClckUserOutputsIdx = temp2
            End If
            ' RequestType is set before the two flags, so the request is fully described by the
            ' time RequestPending reads True.
            RequestType = 17
            RequestPending = True
            FastRqstRspns = True
        Catch ex As Exception
            If (False) Then MessageBox.Show("btnUserOutputClick() --> " & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Both flags are cleared on any exception, so a half-prepared request is not left
            ' pending.
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends the relay number saved by btnUserOutputClick, and only while ConnectStatus is True;
    ''' with no connection the call does nothing and raises no error.
    ''' </summary>
    Private Sub UploadUserOutputs()
        Try
            If ConnectStatus = True Then
                Call SetUserOutputs(btnClckUserOutputsIdx)
            End If
        Catch ex As Exception
            If (False) Then MsgBox("UploadUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region "Upload Logo"
    Private Sub UploadLogoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles _
UploadLogoToolStripMenuItem.Click
        ' ShowDialog blocks until the logo form closes, and a form shown modally is not disposed
        ' on close, hence the explicit Dispose.
        FrmLogo = New frmLogo
        FrmLogo.ShowDialog()
        FrmLogo.Dispose()

    End Sub
#End Region

#Region "Set Engine Run Hours"
    ''' <summary>
    ''' Unlike the counter buttons, this writes at once and reports the result. Non-numeric input,
    ''' including the empty string from Cancel, shows CntrsSetClearMsg4, and numeric input that
    ''' fails IsUint32 shows CntrsSetClearMsg3. Only input that passes both checks is written.
    ''' </summary>
    Private Sub btn_EngineRunHours_write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        Dim InputStr As String
        Dim tempInt32 As UInt32 = 0

        Try

            ' user input form

            InputStr = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus")
            If IsNumeric(InputStr) Then
                '--------------to check, valid uint32 entered or not
                If InputStr.IsUint32 Then

                    ' The TryParse result is ignored because IsUint32 has already accepted the
                    ' text.
                    UInt32.TryParse(InputStr, tempInt32)

                    ' CntrsSetClearMsg1 reports a successful write and CntrsSetClearMsg2 a failed
                    ' one; exceptions are already turned into False inside the write function.
                    If WriteEngineRunHoursUint32(tempInt32) Then
                        MsgBox(languageDict("CntrsSetClearMsg1"))
                    Else
                        MsgBox(languageDict("CntrsSetClearMsg2"))
                    End If

                Else
                    ' If input value is not a valid UInt32 value then following msg pops up
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If

            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "set Mains_Counter"
    ''' <summary>
    ''' The counter set handlers differ only in prompt and address: 8211 kWh, 8212 kVArh inductive,
    ''' 8213 kVArh capacitive, 8214 exported kWh, 8215 fuel filling and 8217 fuel consumption.
    ''' Address 8216 is used for engine run hours by WriteEngineRunHoursUint32.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim InputStr As String
            Dim tempInt32 As UInt32 = 0

            InputStr = InputBox(languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus")
            If IsNumeric(InputStr) Then
                If InputStr.IsUint32 Then
                    UInt32.TryParse(InputStr, tempInt32)
                    ' The value and address must be stored before RequestPending is raised; a
                    ' second click before the request is served overwrites both.
                    CounterSetVal = tempInt32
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

    ''' <summary>
    ''' Same validation and queueing as mains total kWh, for register 8212.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Try
            Dim InputStr As String
            Dim tempInt32 As UInt32 = 0

            InputStr = InputBox(languageDict("SetMainsTotalKVArh(Ind)") & " :", "Rainbow Plus")
            If IsNumeric(InputStr) Then
                If InputStr.IsUint32 Then
                    UInt32.TryParse(InputStr, tempInt32)
                    CounterSetVal = tempInt32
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

    ''' <summary>
    ''' Same validation and queueing as mains total kWh, for register 8213.
    ''' </summary>
    Private Sub Btn_SetMainsTotalKVArhCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Try
            Dim InputStr As String
            Dim tempInt32 As UInt32 = 0

            InputStr = InputBox(languageDict("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus")
            If IsNumeric(InputStr) Then
                If InputStr.IsUint32 Then
                    UInt32.TryParse(InputStr, tempInt32)
                    CounterSetVal = tempInt32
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

    ''' <summary>
    ''' Same validation and queueing as mains total kWh, for register 8214.
    ''' </summary>
    Private Sub Btn_SetExportedKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim InputStr As String
            Dim tempInt32 As UInt32 = 0

            InputStr = InputBox(languageDict("SetExportedKWh") & " :", "Rainbow Plus")
            If IsNumeric(InputStr) Then
                If InputStr.IsUint32 Then
                    UInt32.TryParse(InputStr, tempInt32)
                    CounterSetVal = tempInt32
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

#Region "set Fuel Counters"
    ''' <summary>
    ''' Same validation and queueing as mains total kWh, for register 8215.
    ''' </summary>
    Private Sub Btn_SetFuelCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelCounter.Click
        Try
            Dim InputStr As String
            Dim tempInt32 As UInt32 = 0

            InputStr = InputBox(languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus")
            If IsNumeric(InputStr) Then
                If InputStr.IsUint32 Then
                    UInt32.TryParse(InputStr, tempInt32)
                    CounterSetVal = tempInt32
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
    ''' Same checks as the other counters, for register 8217, but the errors are shown with
    ''' MessageBox and an error icon instead of MsgBox.
    ''' </summary>
    Private Sub Btn_SetFuelConsumption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelConsumption.Click
        Try
            Dim InputStr As String
            Dim tempInt32 As UInt32 = 0

            InputStr = InputBox(languageDict("SetFuelConsumptionCnt") & " :", "Rainbow Plus")
            If IsNumeric(InputStr) Then
                If InputStr.IsUint32 Then
                    UInt32.TryParse(InputStr, tempInt32)
                    CounterSetVal = tempInt32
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

#Region "Set Mains Counters"
    ''' <summary>
    ''' Returns True only if the unlock, the two-register write and the final single write each
    ''' return 1. There is no Try here, so exceptions reach the caller, unlike
    ''' WriteEngineRunHoursUint32, which turns them into False.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UShort, ByVal value As UInt32) As Boolean
        Dim tmpshort As Integer = UnLockDevCnfgWrPassWord()

        If tmpshort = 1 Then
            ' The high 16 bits go in slot 1 and the low 16 bits in slot 0; for example 70000
            ' (&H11170) gives slot 1 = 1 and slot 0 = &H1170 (4464).
            MBWrRegBuf(1) = ((value >> 16) And &HFFFF)
            MBWrRegBuf(0) = ((value And &HFFFF))
            ' Two registers starting at 3072 take the 32-bit value before the target address is
            ' written.
            SetMBVars(3072, 2, 1)

            tmpshort = Glb_WriteMultiRegister()

            ' The multi-register write and the final single write must both return exactly 1.
            If tmpshort = 1 Then
                MBRegisterDataVar = &HAAAA  'to confirm password
                ' The confirm word is written to the counter's own address, which selects which
                ' counter takes the staged value.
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
#End Region

#Region "Write(Set)Engine Run Hours"
    ''' <summary>
    ''' The same unlock, stage and confirm sequence as WriteMainsCounters, with the target fixed at
    ''' 8216. Any failed step or exception returns False.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        Try

            Dim tmpshort As Integer = UnLockDevCnfgWrPassWord()

            If tmpshort = 1 Then

                ' The hours are split the same way, high word in slot 1 and low word in slot 0,
                ' staged at 3072.
                MBWrRegBuf(1) = ((Hours >> 16) And &HFFFF)
                MBWrRegBuf(0) = ((Hours And &HFFFF))
                SetMBVars(3072, 2, 1)

                tmpshort = Glb_WriteMultiRegister()

                If tmpshort = 1 Then

                    MBRegisterDataVar = &HAAAA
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
    ''' A 16-bit variant that writes the hours straight to register 8197 in one write, with no
    ''' unlock or staging at 3072. It returns True only when the single write returns 1.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UShort) As Boolean
        Try
            'save the parameter with address and quantity to be written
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

#Region "Initialize States & Functions Names from Labels"
    ''' <summary>
    ''' This function sets the labels of pages with initial names
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitDigitalOutputScadaNames()

        ' The lists are padded with 41 blank placeholder controls when they hold fewer than 40, so
        ' that index assignments up to 40 below have a slot to replace.
        Dim i As Integer = 0
        Dim lbl As Control
        If (Me.ScadaOutputControlArry.Count < 40) Then
            For i = 0 To 40
                Dim lb As New Control
                Dim sb As New Control
                Me.ScadaOutputControlArry.Add(lb)
                Me.ScadaOutputControlState.Add(sb)
            Next
        End If

        'Panel Output 1
        For Each Lbl In Panel_Output_1.Controls
            ' "Lbl_Output_fnc_" and "Lbl_Output_stt_" are both 15 characters, so the rest of the
            ' name is the list slot; "Lbl_Output_fnc_7" fills slot 7. The string index is
            ' converted to Integer when used.
            If Lbl.Name.Contains("Lbl_Output_fnc_") Then
                Dim Index As String = Lbl.Name.Substring(15, Lbl.Name.Length - 15)
                Me.ScadaOutputControlArry(Index) = Lbl
            ElseIf Lbl.Name.Contains("Lbl_Output_stt_") Then
                Dim Index As String = Lbl.Name.Substring(15, Lbl.Name.Length - 15)
                Me.ScadaOutputControlState.Item(Index) = lbl
            End If

        Next

        'Panel Output 2 
        For Each Lbl In Panel_Output_2.Controls
            If Lbl.Name.Contains("Lbl_Output_fnc_") Then
                Dim Index As String = Lbl.Name.Substring(15, Lbl.Name.Length - 15)
                Me.ScadaOutputControlArry(Index) = Lbl
            ElseIf Lbl.Name.Contains("Lbl_Output_stt_") Then
                Dim Index As String = Lbl.Name.Substring(15, Lbl.Name.Length - 15)
                Me.ScadaOutputControlState.Item(Index) = lbl
            End If

        Next

        ' now sets the labels of page 3 in the list with correct values of alarm name and its state
        For Each Lbl In Panel_Output_3.Controls
            If Lbl.Name.Contains("Lbl_Output_fnc_") Then
                Dim Index As String = Lbl.Name.Substring(15, Lbl.Name.Length - 15)
                Me.ScadaOutputControlArry(Index) = Lbl
            ElseIf Lbl.Name.Contains("Lbl_Output_stt_") Then
                Dim Index As String = Lbl.Name.Substring(15, Lbl.Name.Length - 15)
                Me.ScadaOutputControlState.Item(Index) = lbl
            End If

        Next
        ' Output i goes to slot i+1. Its name comes from AlarmsStringForOutPuts at the function
        ' code OutCnfgPar(i), and its state text and colour from DigOUTSts(i); for example output
        ' 0 fills the labels ending in 1.
        For i = 0 To 39
            Me.ScadaOutputControlArry((i + 1)).Text = Me.AlarmsStringForOutPuts(Me.OutCnfgPar(i))
            Me.ScadaOutputControlState((i + 1)).Text = ExtDigOut_State_String(Me.DigOUTSts(i))
            Me.ScadaOutputControlState((i + 1)).BackColor = ExtDigOut_State_Color(Me.DigOUTSts(i))

        Next

    End Sub

    ''' <summary>
    ''' reads the state of digital inputs and fills the string corresponding to that state
    ''' navigates every control named 'Lbl_Input_fnc_i' and assigns the digital input function name to it;
    ''' the 'Lbl_Input_stt_i' control gets the state string and back color stored in the modbus ram
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitDigitalInputScadaNames()

        ' Input labels follow the output scheme with the 14-character prefixes "Lbl_Input_fnc_"
        ' and "Lbl_Input_stt_". The lists get 45 placeholders when they hold fewer than 44
        ' entries.
        Dim i As Integer = 0
        Dim Lbl As Control
        Dim Control As Control
        Try
            If (Me.ScadaInputControlArry.Count < 44) Then
                For i = 0 To 44
                    Dim FncCtrl As New Control
                    Dim SttCtrl As New Control
                    Me.ScadaInputControlArry.Add(FncCtrl)
                    Me.ScadaInputControlState.Add(SttCtrl)
                Next
            End If

            'Panel Input 1
            For Each Lbl In Panel_Input_1.Controls
                If Lbl.Name.Contains("Lbl_Input_fnc_") Then
                    Dim Index As String = Lbl.Name.Substring(14, Lbl.Name.Length - 14)
                    Me.ScadaInputControlArry(Index) = Lbl
                ElseIf Lbl.Name.Contains("Lbl_Input_stt_") Then
                    Dim Index As String = Lbl.Name.Substring(14, Lbl.Name.Length - 14)
                    Me.ScadaInputControlState.Item(Index) = lbl
                End If

            Next

            'Panel Input 3 
            For Each Lbl In Panel_Input_3.Controls

                If Lbl.Name.Contains("Lbl_Input_fnc_") Then
                    Dim Index As String = Lbl.Name.Substring(14, Lbl.Name.Length - 14)
                    Me.ScadaInputControlArry(Index) = Lbl
                ElseIf Lbl.Name.Contains("Lbl_Input_stt_") Then
                    Dim Index As String = Lbl.Name.Substring(14, Lbl.Name.Length - 14)
                    Me.ScadaInputControlState.Item(Index) = Lbl
                End If
            Next
            'Panel Input 4 
            For Each Lbl In Panel_Input_4.Controls

                If Lbl.Name.Contains("Lbl_Input_fnc_") Then
                    Dim Index As String = Lbl.Name.Substring(14, Lbl.Name.Length - 14)
                    Me.ScadaInputControlArry(Index) = Lbl
                ElseIf Lbl.Name.Contains("Lbl_Input_stt_") Then
                    Dim Index As String = Lbl.Name.Substring(14, Lbl.Name.Length - 14)
                    Me.ScadaInputControlState.Item(Index) = Lbl
                End If
            Next
            'Panel Input5
            For Each Control In Panel_Input_5.Controls

                If Control.Name.Contains("Lbl_Input_fnc_") Then
                    Dim Index As String = Control.Name.Substring(14, Control.Name.Length - 14)
                    Me.ScadaInputControlArry(Index) = Control
                ElseIf Control.Name.Contains("Lbl_Input_stt_") Then
                    Dim Index As String = Control.Name.Substring(14, Control.Name.Length - 14)
                    Me.ScadaInputControlState.Item(Index) = Control
                End If
            Next
            'Panel Input 6 
            For Each Control In Panel_Input_6.Controls

                If Control.Name.Contains("Lbl_Input_fnc_") Then
                    Dim Index As String = Control.Name.Substring(14, Control.Name.Length - 14)
                    Me.ScadaInputControlArry(Index) = Control
                ElseIf Control.Name.Contains("Lbl_Input_stt_") Then
                    Dim Index As String = Control.Name.Substring(14, Control.Name.Length - 14)
                    Me.ScadaInputControlState.Item(Index) = Control
                End If
            Next
            ' Every input i from 0 to 43 gets its name in slot i+1. The state mapping depends on
            ' DeviceType, and any exception skips all later slots because the whole method is
            ' inside one Try.
            For i = 0 To 43
                Me.ScadaInputControlArry((i + 1)).Text = Me.CheckDigitalInputScadaName(i)

                ' With DeviceType 1, inputs 0 to 11 use the DigINSts text and colour tables and
                ' inputs 12 to 43 use the ExtDigIn tables, all in slot i+1.
                If DeviceType = 1 Then
                    If i < 12 Then
                        Me.ScadaInputControlState((i + 1)).Text = DigINStsStr(Me.DigINSts(i))
                        Me.ScadaInputControlState((i + 1)).BackColor = DigINStsColor(Me.DigINSts(i))

                    Else
                        Me.ScadaInputControlState((i + 1)).Text = ExtDigIn_State_String(Me.DigINSts(i))
                        Me.ScadaInputControlState((i + 1)).BackColor = ExtDigIn_State_Color(Me.DigINSts(i))
                    End If
                Else
                    ' For other device types, inputs 0 to 7 use slots 1 to 8. Inputs 8 to 39 are
                    ' shifted by 4 into slots 13 to 44; for example input 8 goes to slot 13. Slots
                    ' 9 to 12 get no state update, and inputs 40 to 43 are not shown.
                    If i < 8 Then
                        Me.ScadaInputControlState((i + 1)).Text = DigINStsStr(Me.DigINSts(i))
                        Me.ScadaInputControlState((i + 1)).BackColor = DigINStsColor(Me.DigINSts(i))
                    ElseIf i < 40 Then
                        Me.ScadaInputControlState((i + 1 + 4)).Text = ExtDigIn_State_String(Me.DigINSts(i))
                        Me.ScadaInputControlState((i + 1 + 4)).BackColor = ExtDigIn_State_Color(Me.DigINSts(i))
                    End If
                End If
            Next
        Catch ex As Exception
            If (False) Then MessageBox.Show("MainFrm_D501/InitDigitalInputScadaNames()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

End Class
End Namespace
