Imports System.ComponentModel.TypeConverter
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.Sockets


Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    Dim ComFunc As New CommonFunctions
    ''' <summary>
    ''' Set from the clicked control's name in btnUserOutputClick and read later by
    ''' UploadUserOutputs. A click on a control whose name is 16 characters or shorter leaves the
    ''' previous index in place, so the next upload reuses it.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer ' this index is used when clicking User Outputs.. used to launch the SetUserOutputs() in "Acquire" timer !!!

    ''' <summary>
    ''' InitDigitalInputScadaNames indexes this by input number from 0, so it must hold at least as
    ''' many entries as that loop visits.
    ''' </summary>
    Public DigINSts() As UShort ' this one is used to hold current status of Digital Inputs 
    ''' <summary>
    ''' Each entry is used as an index into AlarmsStringForOutPuts, so every value must be below
    ''' that list's count. At least 40 entries are read.
    ''' </summary>
    Public OutCnfgPar() As UShort   ' this array holds Configuration parameters for digital outputs ( it comes from CnfgIOPrm.DigOUTParam[ i ] ) !        
    ''' <summary>
    ''' Click handlers only queue work here. RequestType 13 is queued with CounterSetAddr and
    ''' CounterSetVal, and 17 with btnClckUserOutputsIdx. Nothing in these handlers talks to the
    ''' device.
    ''' </summary>
    Public DigOUTSts() As UShort
    ' this one is used to hold current Status of Digital Outputs ( it comes from Status registers   43554 - 43606 !!!

    Public DeviceType As Integer
    ' this vriable holds the Power Analyser PCMI Panel type .. N/A ->0 ; D200 ->1 ; B100,B105,G200 ->2

    ' parameter structures added on 07-05-2012

    ''' <summary>
    ''' The counter's register address is held here between the button click and the handling of
    ''' request type 13. The buttons use 8211 to 8215 and 8217. 8216 is written directly by
    ''' WriteEngineRunHoursUint32.
    ''' </summary>
    Private CounterSetAddr As UShort
    ''' <summary>
    ''' A 32-bit value, so it can be split into the two words that WriteMainsCounters stages.
    ''' </summary>
    Private CounterSetVal As UInt32


    ''' <summary>
    ''' Slots are indexed by the number in the label name, starting at 1. Slot 0 and any slot
    ''' without a matching label hold a placeholder Control.
    ''' </summary>
    Public ScadaInputControlArry As IList(Of Control) ' keeps Scada Input Name Labels to Change Text Easyer
    ' This Array Includes => ( lbl_Input_fnc_01 ... lbl_Input_fnc_40 ) Lables

    Public ScadaOutputControlArry As IList(Of Control) ' keeps Scada Output Name Labels to Change Text Easyer
    ' This Array Includes => ( lbl_Output_fnc_01 ... lbl_Output_fnc_40 ) Lables

    '------------------------------------------------------------------------------------------------------------------------------------------------------
    Public ScadaInputControlState As IList(Of Control) ' keeps Scada Input State Labels to Change Text Easyer
    ' This Array Includes => ( lbl_Input_stt_01 ... lbl_Input_stt_40 ) Lables

    Public ScadaOutputControlState As IList(Of Control) ' keeps Scada Input State Labels to Change Text Easyer
    ' This Array Includes => ( lbl_Output_stt_01 ... lbl_Output_stt_40 ) Lables

    Public AlarmsStringForOutPuts As List(Of String) ' this List Array Will Hold all Alarm Strings Available to Assign Outputs

    ''' <summary>
    ''' Finds the direct child of TblLayout_UserOutputs named exactly type followed by index, with
    ''' no zero padding. For example, type "X" and index 3 match "X3" and not "X03". The Contains
    ''' test only pre-filters. The first exact match is updated and the search stops. If nothing
    ''' matches, nothing changes.
    ''' </summary>
    Public Sub SelectUserOutputsControls(type As String, index As Integer, state As Integer)
        Dim Control As Control
        For Each Control In Me.TblLayout_UserOutputs.Controls
            If Control.Name.ToString.Contains(type) Then
                Dim name As String = type + index.ToString
                Dim _name As String = Control.Name.ToString
                If name = _name Then
                    Set_UserOutputsState(state, Control)


                    Return
                End If
            End If

        Next
    End Sub


    ''' <summary>
    ''' Any State above zero shows the "on" image. Zero or a negative value shows "off".
    ''' </summary>
    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try
            If State > 0 Then cntrl.BackgroundImage = My.Resources.YlwLedYlwOn Else cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
        Catch ex As Exception
            ' DbgStr is fixed at False, so the exception is swallowed without a message. The same
            ' pattern repeats in the handlers below.
            Dim DbgStr As Boolean = False
            If DbgStr = True Then MsgBox("Set_UserOutputsState() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


    Private Sub UserOutputs_SetLabelNames(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick
        Try
            Dim l As Control = sender
            Dim index As Integer ' this variable keeps the index of User Output Registry !!
            ' "lbl_UserOutputs_" is 16 characters, so the rest of the name is the relay number.
            ' For example, "lbl_UserOutputs_3" gives 3.
            If l.Name.Length > 16 Then ' if true, then this is the popup menu click else => User Outputs Button Click
                Dim str = l.Name.ToString.Substring(16, l.Name.ToString.Length - 16)
                ' If the suffix is not a number, index stays 0. That matches no Case, so no
                ' setting changes, but the labels are still refreshed.
                index = 0 : Integer.TryParse(str, index)
                Dim Str_Name As String
                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                Str_Name = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                If String.IsNullOrEmpty(Str_Name) Then Exit Try

                ' Only indices 1 to 16 map to a setting. Any other index is ignored. This handler
                ' is wired to three labels only.
                Select Case index
                    Case 1 : My.Settings.UserRelay1 = Str_Name
                    Case 2 : My.Settings.UserRelay2 = Str_Name
                    Case 3 : My.Settings.UserRelay3 = Str_Name
                    Case 4 : My.Settings.UserRelay4 = Str_Name
                    Case 5 : My.Settings.UserRelay5 = Str_Name
                    Case 6 : My.Settings.UserRelay6 = Str_Name
                    Case 7 : My.Settings.UserRelay7 = Str_Name
                    Case 8 : My.Settings.UserRelay8 = Str_Name
                    Case 9 : My.Settings.UserRelay9 = Str_Name
                    Case 10 : My.Settings.UserRelay10 = Str_Name
                    Case 11 : My.Settings.UserRelay11 = Str_Name
                    Case 12 : My.Settings.UserRelay12 = Str_Name
                    Case 13 : My.Settings.UserRelay13 = Str_Name
                    Case 14 : My.Settings.UserRelay14 = Str_Name
                    Case 15 : My.Settings.UserRelay15 = Str_Name
                    Case 16 : My.Settings.UserRelay16 = Str_Name
                End Select
            End If
            ' Runs on every double-click that is not cancelled, even when no setting was changed.
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            Dim DbgStr As Boolean = False
            If DbgStr = True Then MsgBox("UserOutputs_SetLabelNames() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Only queues request type 17 with FastRqstRspns set. The actual write happens when
    ''' UploadUserOutputs runs later. The index comes from the name suffix, using the same
    ''' 16-character rule as the label handler.
    ''' </summary>
    Private Sub btnUserOutputClick(btnClickedUserOutput As Button)
        Try
            Dim index As Integer ' this variable keeps the index of User Output Registry !!
            If btnClickedUserOutput.Name.ToString.Length > 16 Then ' if true, then this is the popup menu click else => User Outputs Button Click
                Dim str = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                index = 0 : Integer.TryParse(str, index)
                btnClckUserOutputsIdx = index
            End If
            RequestType = 17
            RequestPending = True

            FastRqstRspns = True
        Catch ex As Exception
            Dim DbgStr As Boolean = False
            If DbgStr = True Then MessageBox.Show("btnUserOutputClick() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Both flags are cleared on failure so that a half-queued request is not picked up.
            RequestPending = False
            FastRqstRspns = False
        End Try
    End Sub

    Private Sub UploadUserOutputs()
        Try
            ' While disconnected, nothing is sent for the queued index.
            If ConnectStatus = True Then

                SetUserOutputs(btnClckUserOutputsIdx) ' Sets User Outputs according to the btnClckUserOutputsIdx value !

            End If
        Catch ex As Exception
            Dim DbgStr As Boolean = False
            If DbgStr = True Then MsgBox("UploadUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub UploadLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLogoToolStripMenuItem.Click
        ' A new frmLogo is created on every click and kept in MBVariable.FrmLogo. ShowDialog
        ' blocks this form until it closes.
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Unlike the other counters, engine hours are written directly from this handler on the UI
    ''' thread, not queued through RequestPending.
    ''' </summary>
    Private Sub btn_EngineRunHours_write_Click(sender As Object, e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        Try
            Dim value As UInt32 = 0
            Dim str As String = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus")
            ' Non-numeric text gets message 4. Numeric text that fails the range check gets
            ' message 3.
            If IsNumeric(str) = True Then
                If IsUint32(str) = True Then
                    ' The TryParse result is not checked. If it fails, value is 0, and 0 is what
                    ' gets written.
                    System.UInt32.TryParse(str, value)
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
            Dim DbrgStr As Boolean = False
            If DbrgStr = True Then MsgBox(ex.Message)
        End Try
    End Sub


    ' Counters Groupbox Buttons [ clear - set ] Click Events *******************************************************************

    Private Sub Btn_SetMainsTotalKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try
            Dim value As UInt32 = 0
            Dim str As String = InputBox(languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus")
            If IsNumeric(str) = True Then
                ' The check here is IsUint32, matching the 32-bit CounterSetVal. The same
                ' applies to the other counter buttons below.
                If IsUint32(str) = True Then
                    System.UInt32.TryParse(str, value)
                    CounterSetVal = value
                    ' Each button differs only in this address: 8211 mains kWh, 8212 kVArh
                    ' inductive, 8213 kVArh capacitive, 8214 exported kWh, 8215 fuel filling, 8217
                    ' fuel consumption.
                    CounterSetAddr = 8211
                    ' Only queued here. The device write happens when request type 13 is handled
                    ' elsewhere.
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
            Dim DbrgStr As Boolean = False
            If DbrgStr = True Then MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_SetMainsTotalKVArhInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Try
            Dim value As UInt32 = 0
            Dim str As String = InputBox(languageDict("SetMainsTotalKVArh(Ind)") & " :", "Rainbow Plus")
            If IsNumeric(str) = True Then
                If IsUint32(str) = True Then
                    System.UInt32.TryParse(str, value)
                    CounterSetVal = value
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
            Dim DbrgStr As Boolean = False
            If DbrgStr = True Then MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_SetMainsTotalKVArhCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Try
            Dim value As UInt32 = 0
            Dim str As String = InputBox(languageDict("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus")
            If IsNumeric(str) = True Then
                If IsUint32(str) = True Then
                    System.UInt32.TryParse(str, value)
                    CounterSetVal = value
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
            Dim DbrgStr As Boolean = False
            If DbrgStr = True Then MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_SetExportedKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetExportedKWh.Click
        Try
            Dim value As UInt32 = 0
            Dim str As String = InputBox(languageDict("SetExportedKWh") & " :", "Rainbow Plus")
            If IsNumeric(str) = True Then
                If IsUint32(str) = True Then
                    System.UInt32.TryParse(str, value)
                    CounterSetVal = value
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
            Dim DbrgStr As Boolean = False
            If DbrgStr = True Then MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_SetFuelCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelCounter.Click
        Try
            Dim value As UInt32 = 0
            Dim str As String = InputBox(languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus")
            If IsNumeric(str) = True Then
                If IsUint32(str) = True Then
                    System.UInt32.TryParse(str, value)
                    CounterSetVal = value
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
            Dim DbrgStr As Boolean = False
            If DbrgStr = True Then MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Btn_SetFuelConsumption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelConsumption.Click
        Try
            Dim value As UInt32 = 0
            Dim str As String = InputBox(languageDict("SetFuelConsumptionCnt") & " :", "Rainbow Plus")
            If IsNumeric(str) = True Then
                If IsUint32(str) = True Then
                    System.UInt32.TryParse(str, value)
                    CounterSetVal = value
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
            Dim DbrgStr As Boolean = False
            If DbrgStr = True Then MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Three steps in a fixed order, each stopping with False if it fails: unlock, stage the 32-bit
    ''' value in the two registers at 3072, then write the constant to Addr, which selects the
    ''' counter. This function has no Try, so exceptions reach the caller.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UShort, ByVal value As UInt32) As Boolean
        '*****************************************************************************
        Dim RetVal As Integer = UnLockDevCnfgWrPassWord()
        '*****************************************************************************
        If RetVal = 1 Then
            ' The low word goes in MBWrRegBuf(0) and the high word in MBWrRegBuf(1). For example,
            ' 70000 gives buf(0) = 4464 and buf(1) = 1, since 1 × 65536 + 4464 = 70000.
            MBWrRegBuf(1) = CType(((value >> 16) And 65535), UInt16)
            MBWrRegBuf(0) = CType((value And 65535), UInt16)
            ' A count of 2 matches the two words placed in MBWrRegBuf.
            SetMBVars(3072, 2, 1)
            RetVal = Glb_WriteMultiRegister()
            '*****************************************************************************
            If RetVal = 1 Then '  If RetVal = 1 Then --> lock ; if RetVal >= 1 Then --> Unlock
                ' The same constant is written for every counter. Only the address differs.
                MBRegisterDataVar = &HAAAA '43690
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
    ''' Same sequence as WriteMainsCounters with the address fixed at 8216. It is wrapped in Try, so
    ''' an exception returns False instead of propagating.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        '*****************************************************************************
        Try
            Dim RetVal As Integer = UnLockDevCnfgWrPassWord()
            '*****************************************************************************
            If RetVal = 1 Then
                MBWrRegBuf(1) = CType(((Hours >> 16) And 65535), UInt16)
                MBWrRegBuf(0) = CType((Hours And 65535), UInt16)
                SetMBVars(3072, 2, 1)
                RetVal = Glb_WriteMultiRegister()
                '*****************************************************************************
                If RetVal = 1 Then '  If RetVal = 1 Then --> lock ; if RetVal >= 1 Then --> Unlock
                    MBRegisterDataVar = &HAAAA '43690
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
            Dim DbgStr As Boolean = False
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A single 16-bit write to 8197 with no unlock step and no staging through 3072. Values are
    ''' limited to the UShort range.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UShort) As Boolean
        Try
            MBRegisterDataVar = Hours
            SetMBVars(8197, 1, 1)
            If Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Dim DbgStr As Boolean = False
            Return False
        End Try
    End Function


    '===========================================================================================================================================================

    Private Sub InitDigitalOutputScadaNames()
        '    OutCnfgPar() As UShort -    ' this array holds Configuration parameters for digital outputs ( it comes from CnfgIOPrm.DigOUTParam[ i ] ) !
        '    DigOUTSts() As UShort -     ' this one is used to hold the Status of Digital Inputs ( actually Output Watch values !! )

        Dim k As Integer = 0
        ' Grows the lists only on the first call. The loop from 0 to 40 adds 41 entries, so slots
        ' 1 to 40 are valid and later calls see Count at 41 and skip this.
        If ScadaOutputControlArry.Count < 40 Then ' NOTE : ScadaInputControlArry ile ScadaInputControlState Array lerin degerleri 
            '                                                         InitDigitalInputScadaNames() --- metodu tarafinda buyutulmekte.

            For k = 0 To 40
                Dim tmpCntrl As Control = New Control
                Dim tmpState As Control = New Control
                ScadaOutputControlArry.Add(tmpCntrl)
                ScadaOutputControlState.Add(tmpState)
            Next
        End If

        ' Init Digital Outputs 1- ... 40 Scada Labels
        For Each subctrl As Control In Panel_Output_1.Controls
            ' Contains is case-sensitive, so only labels with exactly this casing are picked up.
            ' The "Lbl_Output_fnc_" prefix is 15 characters, so "Lbl_Output_fnc_07" gives slot 7.
            If subctrl.Name.Contains("Lbl_Output_fnc_") Then
                Dim index As String = subctrl.Name.Substring(15, subctrl.Name.Length - 15)
                ' The string suffix is converted implicitly to the list index. A non-numeric
                ' suffix, or a number above 40, throws here, and this method has no Try.
                ScadaOutputControlArry(index) = subctrl
            ElseIf subctrl.Name.Contains("Lbl_Output_stt_") Then
                Dim indexstt As String = subctrl.Name.Substring(15, subctrl.Name.Length - 15)
                ScadaOutputControlState(indexstt) = subctrl
            End If
        Next

        For i As Int32 = 0 To 39 Step 1
            ' Output i (from 0) is shown in slot i + 1. OutCnfgPar(i) selects the alarm text, and
            ' DigOUTSts(i) selects the state text and colour.
            ScadaOutputControlArry(i + 1).Text = AlarmsStringForOutPuts(Me.OutCnfgPar(i))
            ScadaOutputControlState(i + 1).Text = ExtDigOut_State_String(Me.DigOUTSts(i))
            ScadaOutputControlState(i + 1).BackColor = ExtDigOut_State_Color(Me.DigOUTSts(i))
        Next

    End Sub
    Private Sub InitDigitalInputScadaNames()
        '    DigINSts() As UShort -     ' this one is used to hold the Status of Digital Inputs ( not Output Watch values as they are in DigOUTSts() )
        '    CheckDigitalInputScadaName( ) as String - this method is used to check the name of selected digital Inputs from the Registry ( 50032 - 50073 ) 
        '                                 for the selected Input number starting from 0  ( I1 = 0 , .... , I12 = 11 ,.. , I44 = 43 )

        Dim k As Integer = 0
        ' Adds 45 entries (0 to 44), so slots 1 to 44 are valid and slot 0 is unused. Later calls
        ' see Count at 45 and skip this.
        If ScadaInputControlArry.Count < 44 Then ' if array is not initalized then empty array labels are addet.. 
            For k = 0 To 44
                Dim tmpCntrl As Control = New Control
                Dim tmpState As Control = New Control
                ScadaInputControlArry.Add(tmpCntrl)
                ScadaInputControlState.Add(tmpState)
            Next
        End If

        ' Init Digital Inputs 1- ... 44 Scada Labels
        For Each subctrl As Control In Panel_Input_1.Controls
            ' The "Lbl_Input_fnc_" prefix is 14 characters. For example, "Lbl_Input_stt_12" gives
            ' state slot 12. The same case-sensitivity and implicit-conversion rules apply as for
            ' outputs.
            If subctrl.Name.Contains("Lbl_Input_fnc_") Then
                Dim index As String = subctrl.Name.Substring(14, subctrl.Name.Length - 14)
                ScadaInputControlArry(index) = subctrl
            ElseIf subctrl.Name.Contains("Lbl_Input_stt_") Then
                Dim indexstt As String = subctrl.Name.Substring(14, subctrl.Name.Length - 14)
                ScadaInputControlState(indexstt) = subctrl
            End If
        Next


        ' The i < 12 and i < 8 branches cover the base inputs. The extended-input branches
        ' cover the remaining inputs up to I44.
        For i As Int32 = 0 To 43 Step 1
            ScadaInputControlArry(i + 1).Text = CheckDigitalInputScadaName(i)
            If Me.DeviceType = 1 Then ' if the PCMI Panel type is D200 -----------------------------------------------------------------------------------
                If i < 12 Then
                    ScadaInputControlState(i + 1).Text = DigINStsStr(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = DigINStsColor(DigINSts(i))
                Else
                    ScadaInputControlState(i + 1).Text = ExtDigIn_State_String(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = ExtDigIn_State_Color(DigINSts(i))
                End If
            Else
                If i < 8 Then
                    ScadaInputControlState(i + 1).Text = DigINStsStr(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = DigINStsColor(DigINSts(i))
                ElseIf i < 40 Then
                    ' For non-D200 panels the state label is shifted by four against the name
                    ' label. For example, i = 8 writes state slot 13 but name slot 9, and i = 39
                    ' lands on slot 44.
                    ScadaInputControlState(i + 1 + 4).Text = ExtDigIn_State_String(DigINSts(i))
                    ScadaInputControlState(i + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(i))
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' InputNumber counts from 0. A user input with a number above 43 falls through the Select and
    ''' returns an empty string.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Integer) As String
        '    DigINSts() As UShort -                 ' this one is used to hold the Status of Digital Inputs ( not Output Watch values as they are in DigOUTSts() )

        ' this method is used to check the name of selected digital Inputs from the Registry ( 50032 - 50073 ) 
        ' for the selected Input number starting from 0  ( I1 = 0 , .... , I12 = 11 ,.. , I44 = 43 )
        Dim retVal As String = ""

        Dim inputParam As UShort = 0, inputDat As INDataPars
        ' The value comes from the in-memory CnfgIOPrm, so the name reflects the last
        ' configuration loaded. Nothing is read from the device here.
        inputParam = Me.CnfgIOPrm.DigINParam(InputNumber) ' this operation reads the corresponding Program Register for the selected Digital Input

        inputDat = ParseInputData(inputParam) ' this operation is used to find out if selected digital input is a user input or system function input
        If inputDat.InpFunc = 0 Then ' if from the ParseInputData routine inputDat Tstruct object.inputFunc is returned as Zero ---> User Programmed Input ---> Else inpFunc = 1...10 --> Fixed System FUnction for the relevant function 

            Select Case InputNumber ' if ParseInputData function return 0 for the corresponding input, then it means that that input is a user programmed input.. so getting the name from the Input Structures is valid in this case.. 
                Case 0
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    retVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    retVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    retVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    retVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    retVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    retVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    retVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    retVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    retVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    retVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    retVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
        Else ' if the selected Input function number is in the range of 1 - ten  then take the Input Functio Name from the DigINDefStr array by using the Input Function Nr. as the element number !!
            ' InpFunc must be a valid index into DigINDefStr. The text is trimmed before it is
            ' returned.
            retVal += DigINDefStr(inputDat.InpFunc).ToString.Trim
        End If
        Return retVal
    End Function



    ''' <summary>
    ''' Always returns 1. The PIN is shown as the ToString text of SRegParam(11), and nothing here
    ''' checks the value.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte
        InitGSMPinNumber = 1
        Me.MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString
    End Function

End Class
End Namespace
