' Handles parts of the main form that talk to the device: user-output button clicks, logo upload,
' setting the device's 32-bit counters, and filling the SCADA labels for digital inputs and
' outputs. Most counter and output actions only store an address, value or index in form fields
' and raise RequestType, RequestPending and MBVariable.FastRqstRspns. No device write happens at
' that point. Engine run hours are the exception: they are written at once through an unlock, a
' two-register staging write and a trigger write. The two SCADA init methods map numbered labels
' in the panels into index-addressed lists, then fill them from the status and configuration
' arrays.
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by btnUserOutputClick from the clicked button's name and read later by
    ''' UploadUserOutputs, so the click must happen first.
    ''' </summary>
    Dim btnClckUserOutputsIdx As Integer 'this var to decide the user output pressed.
    Public DigINSts() As UInt16
    ''' <summary>
    ''' Each entry is used as an index into AlarmsStringForOutPuts, so every value must be below
    ''' that list's count.
    ''' </summary>
    Public OutCnfgPar() As UInt16
    ''' <summary>
    ''' Read up to index 41 by InitDigitalOutputScadaNames, so it needs at least 42 entries.
    ''' </summary>
    Public DigOUTSts() As UInt16
    ''' <summary>
    ''' The trigger register address for the queued SetCounters request, filled by the counter
    ''' buttons together with CounterSetVal.
    ''' </summary>
    Dim CounterSetAddr As UInt16
    Dim CounterSetVal As UInt32
    ''' <summary>
    ''' Indexed by label number: the number at the end of each function label's name picks its slot.
    ''' </summary>
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    Public ScadaInputControlState As IList(Of Control)
    Public ScadaOutputControlState As IList(Of Control)
    ''' <summary>
    ''' Text for each output function, looked up by the codes in OutCnfgPar.
    ''' </summary>
    Public AlarmsStringForOutPuts As List(Of String)

#Region "USER OUTPUTS"
    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As System.Windows.Forms.Button)


        Try


            ' Only names longer than 16 characters carry an index. For example, a 16-character
            ' prefix followed by "3" gives index 3. A non-numeric suffix makes TryParse fail, so
            ' the index becomes 0. A shorter name leaves the previous index in place.
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                Dim chstr As String = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                Dim chInt As Integer = 0
                Integer.TryParse(chstr, chInt)
                btnClckUserOutputsIdx = chInt

            End If


            ' Nothing is sent to the device here. Only the request type and pending flags are
            ' raised.
            RequestType = MBCntrlReq.UserOutput
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Catch ex As Exception
            ' dbg is fixed at False, so the message box never shows and the exception is
            ' swallowed.
            Dim dbg As Boolean = False
            If dbg = True Then MessageBox.Show("btnUserOutputClick() --> " & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Clearing both flags withdraws the request, so a failed click leaves nothing pending.
            RequestPending = False
            MBVariable.FastRqstRspns = False
        End Try

    End Sub

    Private Sub UploadUserOutputs()
        Try

            ' When not connected, the stored index is ignored and no message is shown.
            If MBVariable.ConnectStatus = True Then
                SetUserOutputs(btnClckUserOutputsIdx)


            End If


        Catch ex As Exception
            Dim dbg As Boolean = False
            If dbg = True Then MsgBox("UploadUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region "Upload Customise Logo"

    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click

        ' ShowDialog blocks until the logo form closes, and then the form is disposed.
        ' MBVariable.FrmLogo keeps referring to that disposed instance.
        MBVariable.FrmLogo = New frmLogo()
        MBVariable.FrmLogo.ShowDialog()
        MBVariable.FrmLogo.Dispose()

    End Sub
#End Region

#Region "Set Counters "

    Private Sub btn_EngineRunHours_write_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        ' The empty Catch ends any exception silently, with no message to the user.
        Try

            'convert this Values to 32 bit registeres 
            Dim txtOldRunHour As UInt32 = 0
            ' Cancel or an empty entry fails IsNumeric and shows the invalid-value message.
            Dim txtOldRunHourStr As String = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus", "")
            If IsNumeric(txtOldRunHourStr) = True Then
                If IsUint32(txtOldRunHourStr) = True Then
                    ' The TryParse result is not checked. If parsing fails, txtOldRunHour stays 0.
                    UInt32.TryParse(txtOldRunHourStr, txtOldRunHour)

                    ' Unlike the other counters, run hours are written synchronously on this click
                    ' rather than queued through RequestType, so the success or failure message
                    ' reflects the device's reply.
                    If WriteEngineRunHoursUint32(txtOldRunHour) = True Then
                        MsgBox(languageDict("CntrsSetClearMsg1")) 'Counter set done
                    Else

                        MsgBox(languageDict("CntrsSetClearMsg2")) 'Counter set complete failure. 
                    End If
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))  'Out of range Failure. 
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) 'Invalid value was inputed value. 
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Btn_SetMainsTotalKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKWh.Click
        Try

            Dim txtVal As UInt32 = 0
            Dim txtValStr As String = InputBox(languageDict("SetMainsTotalKWh") & " :", "Rainbow Plus", "")
            If IsNumeric(txtValStr) = True Then
                ' Every counter must pass IsUint32, as CounterSetVal is a UInt32. Failing values
                ' show the out-of-range message, and nothing is sent.
                If IsUint32(txtValStr) = True Then
                    UInt32.TryParse(txtValStr, txtVal)
                    ' A second counter click before the pending request is handled overwrites this
                    ' value and CounterSetAddr. No success message comes from this handler.
                    CounterSetVal = txtVal
                    CounterSetAddr = CountersRegsAddr.MAINSKWH
                    RequestType = MBCntrlReq.SetCounters
                    RequestPending = True
                    MBVariable.FastRqstRspns = True

                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))  'Out of range Failure. 
                End If

            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) 'Invalid value was inputed value. 
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_SetMainsTotalKVArhInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhInd.Click
        Try

            Dim txtVal As UInt32 = 0
            Dim txtValStr As String = InputBox(languageDict("SetMainsTotalKVArh(Ind)") & " :", "Rainbow Plus", "")
            If IsNumeric(txtValStr) = True Then
                If IsUint32(txtValStr) = True Then
                    UInt32.TryParse(txtValStr, txtVal)
                    CounterSetVal = txtVal
                    CounterSetAddr = CountersRegsAddr.MAINSKVARHIND
                    RequestType = MBCntrlReq.SetCounters
                    RequestPending = True
                    MBVariable.FastRqstRspns = True

                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))  'Out of range Failure. 
                End If

            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) 'Invalid value was inputed value. 
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_SetMainsTotalKVArhCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetMainsTotalKVArhCap.Click
        Try

            Dim txtVal As UInt32 = 0
            Dim txtValStr As String = InputBox(languageDict("SetMainsTotalKVArh(Cap)") & " :", "Rainbow Plus", "")
            If IsNumeric(txtValStr) = True Then
                If IsUint32(txtValStr) = True Then
                    UInt32.TryParse(txtValStr, txtVal)
                    CounterSetVal = txtVal
                    CounterSetAddr = CountersRegsAddr.MAINSKVARHCAP
                    RequestType = MBCntrlReq.SetCounters
                    RequestPending = True
                    MBVariable.FastRqstRspns = True

                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))  'Out of range Failure. 
                End If

            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) 'Invalid value was inputed value. 
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_SetExportedKWh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetExportedKWh.Click
        Try

            Dim txtVal As UInt32 = 0
            Dim txtValStr As String = InputBox(languageDict("SetExportedKWh") & " :", "Rainbow Plus", "")
            If IsNumeric(txtValStr) = True Then
                If IsUint32(txtValStr) = True Then
                    UInt32.TryParse(txtValStr, txtVal)
                    CounterSetVal = txtVal
                    CounterSetAddr = CountersRegsAddr.EXPORTEDKWH
                    RequestType = MBCntrlReq.SetCounters
                    RequestPending = True
                    MBVariable.FastRqstRspns = True

                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))  'Out of range Failure. 
                End If

            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) 'Invalid value was inputed value. 
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_SetFuelCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelCounter.Click
        Try

            Dim txtVal As UInt32 = 0
            Dim txtValStr As String = InputBox(languageDict("SetFuelFillingCnt") & " :", "Rainbow Plus", "")
            If IsNumeric(txtValStr) = True Then
                If IsUint32(txtValStr) = True Then
                    UInt32.TryParse(txtValStr, txtVal)
                    CounterSetVal = txtVal
                    CounterSetAddr = CountersRegsAddr.FUELFILLINGCOUNTER
                    RequestType = MBCntrlReq.SetCounters
                    RequestPending = True
                    MBVariable.FastRqstRspns = True

                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))  'Out of range Failure. 
                End If

            Else
                MsgBox(languageDict("CntrsSetClearMsg4")) 'Invalid value was inputed value. 
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn_SetFuelConsumption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SetFuelConsumption.Click
        Try

            Dim txtVal As UInt32 = 0
            Dim txtValStr As String = InputBox(languageDict("SetFuelConsumptionCnt") & " :", "Rainbow Plus", "")
            If IsNumeric(txtValStr) = True Then
                If IsUint32(txtValStr) = True Then
                    UInt32.TryParse(txtValStr, txtVal)
                    CounterSetVal = txtVal
                    ' This counter uses the _L register name as its trigger address, while the
                    ' other counters use names without a suffix.
                    CounterSetAddr = CountersRegsAddr.FUELCONSUMPTION_L
                    RequestType = MBCntrlReq.SetCounters
                    RequestPending = True
                    MBVariable.FastRqstRspns = True

                Else
                    ' Same checks as the other counters, but the messages show through MessageBox
                    ' with an error icon.
                    MessageBox.Show(languageDict("CntrsSetClearMsg3"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error)  'Out of range Failure. 
                End If

            Else
                MessageBox.Show(languageDict("CntrsSetClearMsg4"), "Rainbow Plus", MessageBoxButtons.OK, MessageBoxIcon.Error) 'Invalid value was inputed value. 
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Failure at any step returns False. The unlock must report exactly 1, the staging write
    ''' exactly 1, and the trigger write exactly 1. There is no catch here, so exceptions
    ''' reach the caller.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UInt16, ByVal value As UInt32) As Boolean

        ' The unlock result must be exactly 1 before any counter register is touched.
        Dim tmp As Integer = UnLockDevCnfgWrPassWord()
        If tmp = 1 Then

            ' The high word goes to buffer slot 1 and the low word to slot 0. For example, 70000
            ' (&H11170) gives slot 1 = 1 and slot 0 = &H1170 (4464).
            MBVariable.MBWrRegBuf(1) = CType((value >> 16) And &HFFFF, UInt16)
            MBVariable.MBWrRegBuf(0) = value And &HFFFF
            ' The staged value always goes to ENGINERUNHOURS_L, and only the trigger write below
            ' uses Addr.
            MBVariable.SetMBVars(CountersRegsAddr.ENGINERUNHOURS_L, 2, 1) 'Function , Number of Registers ,Number of bytes
            tmp = MBVariable.Glb_WriteMultiRegister()
            If tmp = 1 Then
                ' The fixed word &HAAAA is written only after the staging write reports 1, so the
                ' order is unlock, stage, then trigger.
                MBVariable.MBRegisterDataVar = &HAAAA
                MBVariable.SetMBVars(Addr, 1, 1) 'Registers address to set clear 
                If MBVariable.Glb_WriteSingleRegister() = 1 Then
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
    ''' Same unlock, stage and trigger sequence as WriteMainsCounters, with the trigger fixed at
    ''' ENGINERUNHOURS_SET. Any exception is caught here and turned into False.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean

        Try

            Dim tmp As Integer = UnLockDevCnfgWrPassWord()
            If tmp = 1 Then

                ' The hours are split into high and low 16-bit words in the same way as
                ' WriteMainsCounters.
                MBVariable.MBWrRegBuf(1) = CType((Hours >> 16) And &HFFFF, UInt16)
                MBVariable.MBWrRegBuf(0) = Hours And &HFFFF
                MBVariable.SetMBVars(CountersRegsAddr.ENGINERUNHOURS_L, 2, 1) 'Function , Number of Registers ,Number of bytes
                tmp = MBVariable.Glb_WriteMultiRegister()
                If tmp = 1 Then
                    MBVariable.MBRegisterDataVar = &HAAAA
                    MBVariable.SetMBVars(CountersRegsAddr.ENGINERUNHOURS_SET, 1, 1) 'Registers address to set clear 
                    If MBVariable.Glb_WriteSingleRegister() = 1 Then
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
    ''' Writes a single 16-bit register at ENGINERUNHOURS with no unlock step. It returns True only
    ''' when the write reports 1, and False on any exception.
    ''' </summary>
    Private Function WriteEngineRunHours(ByVal Hours As UInt16) As Boolean

        Try

            MBVariable.MBRegisterDataVar = Hours  'Value 
            MBVariable.SetMBVars(CountersRegsAddr.ENGINERUNHOURS, 1, 1)  'Registers address to set 
            If MBVariable.Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function
#End Region



    Private Sub InitDigitalOutputScadaNames()


        ' The loop adds 41 placeholders, so a list that starts empty covers indexes 0 to 40. Slots
        ' with no matching label keep their placeholder, which is not on any form, so text written
        ' to it is not seen.
        If ScadaOutputControlArry.Count < 40 Then
            For cnt = 0 To 40
                Dim lbl As New Control
                Dim lblsts As New Control
                ScadaOutputControlArry.Add(lbl)
                ScadaOutputControlState.Add(lblsts)
            Next
        End If


        For Each ctrl As Control In Panel_Output_1.Controls
            If ctrl.Name.Contains("Lbl_Output_fnc_") = True Then
                ' "Lbl_Output_fnc_" is 15 characters long, so the rest of the name is the slot
                ' number, for example "Lbl_Output_fnc_12" fills slot 12. A non-numeric suffix
                ' makes CInt throw, and this method has no Catch.
                Dim typ As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlArry(CInt(typ)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Output_stt_") = True Then
                Dim typ As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlState(CInt(typ)) = ctrl
            End If
        Next

        ' Each of the three panels is scanned the same way. A label's slot depends only on its
        ' name, not on which panel holds it.
        For Each ctrl As Control In Panel_Output_2.Controls
            If ctrl.Name.Contains("Lbl_Output_fnc_") = True Then
                Dim typ As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlArry(CInt(typ)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Output_stt_") = True Then
                Dim typ As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlState(CInt(typ)) = ctrl
            End If
        Next


        For Each ctrl As Control In Panel_Output_3.Controls
            If ctrl.Name.Contains("Lbl_Output_fnc_") = True Then
                Dim typ As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlArry(CInt(typ)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Output_stt_") = True Then
                Dim typ As String = ctrl.Name.Substring(15, ctrl.Name.Length - 15)
                ScadaOutputControlState(CInt(typ)) = ctrl
            End If
        Next



        ' Labels are numbered from 1, so list slot 0 is never written. Labels 1-6 read entries
        ' 0-5, and from label 7 on label n reads entry n + 1.
        For i = 0 To 39
            If i < 4 Then
                ' The same entry and state feed the function label and the state label, and the
                ' state code chooses both the text and the colour.
                ScadaOutputControlArry(i + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(i))
                ScadaOutputControlState(i + 1).Text = ExtDigOut_State_String(DigOUTSts(i))
                ScadaOutputControlState(i + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(i))

            ElseIf i < 6 Then


                ScadaOutputControlArry(i + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(i))
                ScadaOutputControlState(i + 1).Text = ExtDigOut_State_String(DigOUTSts(i))
                ScadaOutputControlState(i + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(i))

            Else


                ' Array indexes 6 and 7 are skipped. For i = 39, label 40 reads index 41, which is
                ' the highest index used.
                ScadaOutputControlArry(i + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(i + 2))
                ScadaOutputControlState(i + 1).Text = ExtDigOut_State_String(DigOUTSts(i + 2))
                ScadaOutputControlState(i + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(i + 2))

            End If

        Next

    End Sub

    Private Sub InitDigitalInputScadaNames()

        ' The loop adds 45 placeholders, so a list that starts empty covers indexes 0 to 44,
        ' matching the highest label written below (i = 43 gives 44).
        If ScadaInputControlArry.Count < 44 Then
            For cnt = 0 To 44
                Dim lbl As New Control
                Dim lblsts As New Control
                ScadaInputControlArry.Add(lbl)
                ScadaInputControlState.Add(lblsts)
            Next
        End If

        For Each ctrl As Control In Panel_Input_1.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") = True Then
                ' "Lbl_Input_fnc_" is 14 characters long, one shorter than the output prefix, so
                ' the substring starts at 14.
                Dim typ As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlArry(CInt(typ)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") = True Then
                Dim typ As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlState(CInt(typ)) = ctrl
            End If
        Next


        For Each ctrl As Control In Panel_Input_3.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") = True Then
                Dim typ As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlArry(CInt(typ)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") = True Then
                Dim typ As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlState(CInt(typ)) = ctrl
            End If
        Next


        For Each ctrl As Control In Panel_Input_4.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") = True Then
                Dim typ As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlArry(CInt(typ)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") = True Then
                Dim typ As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlState(CInt(typ)) = ctrl
            End If
        Next

        For Each ctrl As Control In Panel_Input_5.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") = True Then
                Dim typ As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlArry(CInt(typ)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") = True Then
                Dim typ As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlState(CInt(typ)) = ctrl
            End If
        Next

        For Each ctrl As Control In Panel_Input_6.Controls
            If ctrl.Name.Contains("Lbl_Input_fnc_") = True Then
                Dim typ As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlArry(CInt(typ)) = ctrl
            ElseIf ctrl.Name.Contains("Lbl_Input_stt_") = True Then
                Dim typ As String = ctrl.Name.Substring(14, ctrl.Name.Length - 14)
                ScadaInputControlState(CInt(typ)) = ctrl
            End If
        Next

        For i = 0 To 43
            ' Every function label 1 to 44 gets its name from CheckDigitalInputScadaName, whatever
            ' the device type.
            ScadaInputControlArry(i + 1).Text = CheckDigitalInputScadaName(i)
            If DeviceType = 1 Then
                ' For DeviceType 1, inputs 0 to 11 use the DigINSts text and colour tables, and
                ' inputs 12 to 43 use the ExtDigIn tables.
                If i < 12 Then
                    ScadaInputControlState(i + 1).Text = DigINStsStr(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = DigINStsColor(DigINSts(i))
                Else
                    ScadaInputControlState(i + 1).Text = ExtDigIn_State_String(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = ExtDigIn_State_Color(DigINSts(i))
                End If
            Else
                ' For other device types, only inputs 0 to 7 use the DigINSts tables, and they
                ' fill state labels 1 to 8.
                If i < 8 Then

                    ScadaInputControlState(i + 1).Text = DigINStsStr(DigINSts(i))
                    ScadaInputControlState(i + 1).BackColor = DigINStsColor(DigINSts(i))
                ElseIf i < 40 Then

                    ' Inputs 8 to 39 are shifted by four, so input 8 fills state label 13 and
                    ' input 39 fills label 44. State labels 9 to 12 and inputs 40 to 43 get no
                    ' state here.
                    ScadaInputControlState(i + 1 + 4).Text = ExtDigIn_State_String(DigINSts(i))
                    ScadaInputControlState(i + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(i))

                End If
            End If
        Next


    End Sub

End Class

End Namespace
