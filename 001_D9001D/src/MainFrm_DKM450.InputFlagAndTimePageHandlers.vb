' Reads the device clock over Modbus into the date and time pickers, converts between byte arrays
' and strings, toggles input flag bits on the device, and keeps paired spinners and track bars in
' step. The input flag buttons send nothing themselves: a click stores the flag number taken from
' the button name and raises RequestType 14 with the request flags. UploadInputFlag then uses that
' stored number to call SetInputFlag, which reads the flag register, flips one bit and writes the
' register back. The shared MBVariable object carries addresses, buffers and results between these
' steps.
Imports System.Array
Imports System.Globalization.CultureInfo
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

#Region " Forms Function"

#Region " HMI Other Page "

    ''' <summary>
    ''' Fills the date and time pickers from seven registers read from the device. Buffer entries 0
    ''' to 2 build the date and entries 4 to 6 build the time; entry 3 is read but not used.
    ''' </summary>
    Private Sub GetDeviceTime()

        Dim strTempDate As String
        Dim strTempTime As String
        Dim ByteRcvd As Byte
        Dim bRes As Boolean


        Try

            ' Prepares the shared Modbus variables for a read at &H1400; the buffer indices 0 to 6
            ' used below match the count of 7 passed here.
            MBVariable.SetMBVars(&H1400, 7, 1)

            ByteRcvd = 0
            ByteRcvd = MBVariable.Glb_ReadHoldingRegister

            ' Only a result of exactly 1 counts as success; on any other result the pickers keep
            ' their previous values.
            bRes = (ByteRcvd = 1)
            If bRes Then

                ' Values are joined in buffer order with no zero padding, so the numbers 7 and 3
                ' appear as "7" and "3", not "07" and "03".
                strTempDate = MBVariable.MBRdRegBuf(0).ToString() + "/" + MBVariable.MBRdRegBuf(1).ToString() + "/" + MBVariable.MBRdRegBuf(2).ToString()
                strTempTime = MBVariable.MBRdRegBuf(4).ToString() + ":" + MBVariable.MBRdRegBuf(5).ToString() + ":" + MBVariable.MBRdRegBuf(6).ToString()

                ' The date is parsed with the invariant culture, so year/month/day keep their order
                ' and calendar whatever the machine's date format.
                DtTmPckr_Cnfg_DvDate.Value = Convert.ToDateTime(strTempDate, InvariantCulture)
                ' Unlike the date, the time is parsed with the current culture; a time-only string
                ' gives today's date with that time of day.
                DtTmPckr_Cnfg_DvTime.Value = Convert.ToDateTime(strTempTime)

            End If

        Catch ex As Exception

            ' Because bRes is forced to False, the message below never shows, and any error,
            ' including a value the parse rejects, leaves the pickers unchanged without notice.
            bRes = False
            If bRes Then
                MsgBox("GetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Joins the decimal text of each byte with no separator, so {1, 23} and {12, 3} both give
    ''' "123". Only arrays of single-digit bytes round-trip through StrToByte. A failure such as a
    ''' null array returns "".
    ''' </summary>
    Private Function ByteToStr(ByVal arr As Byte()) As String

        Dim i As Integer
        Dim tStr As String

        Try

            tStr = ""
            For i = 0 To arr.Length - 1
                tStr = tStr & arr(i).ToString()
            Next

            Return tStr

        Catch ex As Exception
            If False Then
                MsgBox("ByteToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Turns each byte into the character with that code through Chr, so {72, 105} gives "Hi"; an
    ''' empty array gives "".
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf As Byte()) As String
        Dim i As Integer
        Dim tStr As String

        Try
            tStr = ""
            For i = 0 To ChrBuf.Length - 1
                tStr = tStr & CStr(Chr(ChrBuf(i)))
            Next
            Return tStr
        Catch ex As Exception
            If False Then
                MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The reverse of ChrToStr: each character's Asc code becomes one byte. If Asc returns more
    ''' than 255, CByte overflows and the catch returns a zero-filled array of the same length. An
    ''' empty string gives an empty array, because the loop does not run.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Dim i As Integer
        Dim ChrVal As Byte
        Dim ChrBuf As Byte()

        Try
            ReDim ChrBuf(LcdStr.Length - 1)
            For i = 1 To LcdStr.Length
                ChrVal = CByte(Asc(Mid(LcdStr, i, 1)))
                ChrBuf(i - 1) = ChrVal
            Next
            Return ChrBuf
        Catch ex As Exception
            If False Then
                MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            ReDim ChrBuf(LcdStr.Length - 1)
            Return ChrBuf
        End Try
    End Function

    ''' <summary>
    ''' Turns each character into its digit value through Val, so "12a" gives {1, 2, 0}; any
    ''' non-digit character becomes 0.
    ''' </summary>
    Private Function StrToByte(ByVal LcdStr As String) As Byte()
        Dim i As Integer
        Dim tByte As Byte()

        Try
            ReDim tByte(LcdStr.Length - 1)
            For i = 0 To LcdStr.Length - 1
                tByte(i) = CByte(Val(LcdStr(i)))
            Next
            Return tByte

        Catch ex As Exception
            If False Then
                MsgBox("ByteToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            ReDim tByte(LcdStr.Length - 1)
            Return tByte
        End Try

    End Function

    '11391-1, TabControl for Mains configuration
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        ' The first tab disables all four buttons. Any other tab enables only the two read buttons
        ' and leaves the write buttons as they were.
        Dim tmpTbCntrl As TabControl = CType(sender, TabControl)
        If (tmpTbCntrl.SelectedIndex = 0) Then
            disableAllButtons()

        Else
            Btn_RdFrmDev.Enabled = True
            Btn_RdFrmFile.Enabled = True
        End If

    End Sub

    Private Sub disableAllButtons()
        Btn_RdFrmDev.Enabled = False
        Btn_RdFrmFile.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
    End Sub

    '11391-2, input flag configuration
#Region " Input Configuration Events "


    ''' <summary>
    ''' One handler serves all eight flag buttons; the button that was clicked identifies the flag.
    ''' </summary>
    Private Sub Btn_InputFlag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_InputFlag_8.Click, Btn_InputFlag_7.Click, Btn_InputFlag_6.Click, Btn_InputFlag_5.Click, Btn_InputFlag_4.Click, Btn_InputFlag_3.Click, Btn_InputFlag_2.Click, Btn_InputFlag_1.Click

        Try

            btnInputFlagClick(CType(sender, Button))

        Catch ex As Exception
            If False Then
                MessageBox.Show("Btn_InputFlag_Click() --> " & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Clearing both request flags on failure keeps a half-set request from being left
            ' pending.
            RequestPending = False
            MBVariable.FastRqstRspns = False
        End Try

    End Sub

    Private Sub btnInputFlagClick(ByVal btnClickedInputFlag As Button)

        Try

            ' "Btn_InputFlag_" has 14 characters, so the flag number is whatever follows it:
            ' "Btn_InputFlag_3" gives 3. If TryParse fails, the stored index becomes 0. A name of
            ' 14 characters or fewer leaves the previous index in place.
            If btnClickedInputFlag.Name.ToString().Length > 14 Then
                Dim tStr As String = btnClickedInputFlag.Name.ToString().Substring(14, btnClickedInputFlag.Name.ToString().Length - 14)
                Dim tU16 As UInt16 = 0
                UInt16.TryParse(tStr, tU16)
                btnClckInputFlagsIdx = tU16
            End If

            ' Only marks the request. Nothing is written to the device here.
            Me.RequestType = 14
            RequestPending = True
            MBVariable.FastRqstRspns = True

        Catch ex As Exception

            If False Then
                MessageBox.Show("btnInputFlagClick() --> " + ControlChars.CrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            RequestPending = False
            MBVariable.FastRqstRspns = False

        End Try

    End Sub

    ' Write Input Configuration to the device
    Private Sub UploadInputFlag()

        Try
            ' Writes nothing while disconnected. The index used is the one stored by the last flag
            ' button click.
            If MBVariable.ConnectStatus Then


                SetInputFlag(btnClckInputFlagsIdx)

            End If

        Catch ex As Exception
            If False Then
                MsgBox("UploadUserOutputs() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Does a read-modify-write of the register at &amp;HA0, so the other 15 flag bits keep their
    ''' device values. The index is counted from 1. An index of 0 gives a shift count of -1, which
    ''' is masked to 31; 1 &lt;&lt; 31 is negative and CUShort throws. An index above 16 gives 65536
    ''' or more, which also overflows CUShort. Either exception is reported by the catch below.
    ''' </summary>
    Public Sub SetInputFlag(ByVal index As Integer)
        Dim ByteRcvd As Integer
        Dim flagChanged As UInt16
        Try

            ' read whole register that contains settings for test flags 
            InputFlags_ReadFromDevice_OnlyVariable()

            ' creates a temporary variable from global one and gives value of the changed flag 
            flagChanged = GlobalInputFlagState And CUShort(1 << (index - 1))
            'if the changed flag is set, clear it with XOR; if it is 0, set the bit
            If flagChanged > 0 Then
                ' The bit is known to be set at this point, so Xor clears it. Example for index 3,
                ' where the mask is 1 << 2 = 4: a state of 5 becomes 1, and a state of 1 reaches
                ' the Or branch and becomes 5.
                GlobalInputFlagState = GlobalInputFlagState Xor CUShort(1 << (index - 1))
            Else
                GlobalInputFlagState = GlobalInputFlagState Or CUShort(1 << (index - 1))
            End If

            ByteRcvd = 0
            ' The new state is written as one register at &HA0, the register that was read just
            ' before.
            MBVariable.MBRegisterDataVar = GlobalInputFlagState
            MBVariable.SetMBVars(&HA0, 1, 1)
            ByteRcvd = MBVariable.Glb_WriteSingleRegister()
            ' On failure, GlobalInputFlagState already holds the toggled value even though the
            ' device did not accept it.
            If ByteRcvd <> 1 Then
                MsgBox("SetInputFlag() : ---> write to device failed", MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If



        Catch ex As Exception

            ' Unlike the other handlers in this file, this one always shows the exception message.
            MsgBox("SetInputFlag() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' Reinterprets the 16 bits as a signed value: 65535 gives -1, 32768 gives -32768, and 32767 or
    ''' less is returned unchanged.
    ''' </summary>
    Public Function UShortToShort(ByVal u As UInt16) As Int16
        If u > 32767 Then
            Return CShort(u - 65536)
        Else
            Return CShort(u)
        End If
    End Function


#Region " "


    Private Sub NumUpDwn_Cnfg_OvrSpdOvrSht_Rpm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_LclTmZn.ValueChanged
        ' Convert.ToInt32 rounds a decimal to the nearest even integer, so a spinner value of 2.5
        ' moves the bar to 2.
        TrckBr_Cnfg_LclTmZn.Value = Convert.ToInt32(NumUpDwn_Cnfg_LclTmZn.Value)
    End Sub

    Private Sub TrckBr_Cnfg_LclTmZn_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_LclTmZn.Scroll
        ' Setting the spinner raises its ValueChanged event, which writes the same value back to
        ' the bar. Because the value does not change, the events stop there.
        NumUpDwn_Cnfg_LclTmZn.Value = TrckBr_Cnfg_LclTmZn.Value
    End Sub

#End Region


#Region " "

    Private Sub NumUpDwn_Time_RTC_Calib_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Time_RTC_Calib.ValueChanged
        ' When AllEvntEnb is False, spinner changes do not move the bar, while scrolling the bar
        ' still updates the spinner. The same rule applies to the ready-state period,
        ' unsuccessful-sending count and try-period pairs. The time zone and message-over-time
        ' pairs have no such check.
        If AllEvntEnb Then TrckBr_Time_RTC_Calib.Value = Convert.ToInt32(NumUpDwn_Time_RTC_Calib.Value)
    End Sub

    Private Sub TrckBr_Time_RTC_Calib_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Time_RTC_Calib.Scroll
        NumUpDwn_Time_RTC_Calib.Value = TrckBr_Time_RTC_Calib.Value
    End Sub

#End Region

#Region " "

    Private Sub TrckBr_Time_MessageOverTimeSync_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Time_MessageOverTimeSync.Scroll
        NumUpDwn_Time_MessageOverTimeSync.Value = TrckBr_Time_MessageOverTimeSync.Value
    End Sub

    Private Sub NumUpDwn_Time_MessageOverTimeSync_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Time_MessageOverTimeSync.ValueChanged
        TrckBr_Time_MessageOverTimeSync.Value = Convert.ToInt32(NumUpDwn_Time_MessageOverTimeSync.Value)
    End Sub

#End Region

#Region " "

    Private Sub TrckBr_Time_MessageOverTimeAsync_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Time_MessageOverTimeAsync.Scroll
        NumUpDwn_Time_MessageOverTimeAsync.Value = TrckBr_Time_MessageOverTimeAsync.Value
    End Sub

    Private Sub NumUpDwn_Time_MessageOverTimeAsync_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Time_MessageOverTimeAsync.ValueChanged
        TrckBr_Time_MessageOverTimeAsync.Value = Convert.ToInt32(NumUpDwn_Time_MessageOverTimeAsync.Value)
    End Sub

#End Region

#Region " "

    Private Sub TrckBr_Time_ReadyStateSendingPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Time_ReadyStateSendingPeriod.Scroll
        NumUpDwn_Time_ReadyStateSendingPeriod.Value = TrckBr_Time_ReadyStateSendingPeriod.Value
    End Sub

    Private Sub NumUpDwn_Time_ReadyStateSendingPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Time_ReadyStateSendingPeriod.ValueChanged
        If AllEvntEnb Then TrckBr_Time_ReadyStateSendingPeriod.Value = Convert.ToInt32(NumUpDwn_Time_ReadyStateSendingPeriod.Value)
    End Sub

#End Region

#Region " "

    Private Sub TrckBr_Time_UnsuccessSendingNumber_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Time_UnsuccessSendingNumber.Scroll
        NumUpDwn_Time_UnsuccessSendingNumber.Value = TrckBr_Time_UnsuccessSendingNumber.Value
    End Sub

    Private Sub NumUpDwn_Time_UnsuccessSendingNumber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Time_UnsuccessSendingNumber.ValueChanged
        If AllEvntEnb Then TrckBr_Time_UnsuccessSendingNumber.Value = Convert.ToInt32(NumUpDwn_Time_UnsuccessSendingNumber.Value)
    End Sub

#End Region

#Region " "

    Private Sub TrckBr_Time_UnsuccessSendingTryPeriod_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Time_UnsuccessSendingTryPeriod.Scroll
        NumUpDwn_Time_UnsuccessSendingTryPeriod.Value = TrckBr_Time_UnsuccessSendingTryPeriod.Value
    End Sub

    Private Sub NumUpDwn_Time_UnsuccessSendingTryPeriod_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Time_UnsuccessSendingTryPeriod.ValueChanged
        If AllEvntEnb Then TrckBr_Time_UnsuccessSendingTryPeriod.Value = Convert.ToInt32(NumUpDwn_Time_UnsuccessSendingTryPeriod.Value)
    End Sub

#End Region

#End Region

#End Region

#End Region

#Region "11339-5 DeviceComm Struct"

    ''' <summary>
    ''' Each field is a single Byte, so any value above 255, such as a bit rate like 9600, cannot be
    ''' stored directly.
    ''' </summary>
    Public Class CommSettings
        Public SlvAdr As Byte
        Public BaudRate As Byte
        Public DataBits As Byte
        Public StopBits As Byte
        Public Parity As Byte

    End Class

#End Region

End Class
End Namespace
