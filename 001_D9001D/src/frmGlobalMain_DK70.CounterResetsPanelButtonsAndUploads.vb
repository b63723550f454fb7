' Handles the main form's device actions: opening a sensor's chart dialog, resetting device
' counters, simulating front-panel keys, setting the device clock, and starting logo and language
' uploads. Every device write follows one pattern. The handler loads values into the shared
' MBVariable fields, calls Glb_WriteSingleRegister or Glb_WriteMultiRegister with no arguments,
' and treats a return of 1 as success. The counter and button handlers differ only in the register
' address and data value they load. Because Option Strict is Off, Integer and enum values are
' narrowed to UInt16 implicitly; a value out of range throws at run time rather than failing to
' compile.
Option Strict Off
Option Explicit On

Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Turns the clicked sensor button into a chart page index and opens the shared chart dialog on
    ''' it. The page index comes from the name of the DK_ButtonSender that contains the clicked
    ''' control.
    ''' </summary>
    Private Sub Btn_Snd_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim BtnSnd As DK_ButtonSender

            ' The clicked control must sit directly inside a DK_ButtonSender. Any other parent
            ' makes the cast throw, and the catch reports it and the chart is not shown.
            BtnSnd = CType(CType(sender, Control).Parent, DK_ButtonSender)

            ' Temperature sensors 1 to 4 map to pages 0 to 3, pressure sensors 1 to 4 map to pages
            ' 4 to 7, and the PT100 sensor maps to 8. For example, "BS_Cntrl_PressSensor-2" gives
            ' 5. An unknown name falls into the empty Else, and SndPgIx keeps whatever value an
            ' earlier click left in it.
            If BtnSnd.Name = "BS_Cntrl_PressSensor-1" Then
                SndPgIx = 4
            ElseIf BtnSnd.Name = "BS_Cntrl_PressSensor-2" Then
                SndPgIx = 5
            ElseIf BtnSnd.Name = "BS_Cntrl_PressSensor-3" Then
                SndPgIx = 6
            ElseIf BtnSnd.Name = "BS_Cntrl_PressSensor-4" Then
                SndPgIx = 7
            ElseIf BtnSnd.Name = "BS_Cntrl_TempSensor-1" Then
                SndPgIx = 0
            ElseIf BtnSnd.Name = "BS_Cntrl_TempSensor-2" Then
                SndPgIx = 1
            ElseIf BtnSnd.Name = "BS_Cntrl_TempSensor-3" Then
                SndPgIx = 2
            ElseIf BtnSnd.Name = "BS_Cntrl_TempSensor-4" Then
                SndPgIx = 3
            ElseIf BtnSnd.Name = "BS_Cntrl_PT100TempSensor" Then
                SndPgIx = 8
            Else

            End If

            ' The page index and the table are both assigned before ShowDialog, so the modal
            ' dialog is shown with the values from this click.
            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTableDK
            ' objSenderChart_Glb must exist before this handler runs. If it is Nothing, the access
            ' throws and the catch reports it.
            objSenderChart_Glb.ShowDialog()
        Catch ex As Exception
            ' Any failure in this handler, including a bad cast or a missing chart object, ends up
            ' here as an information box.
            MsgBox("Btn_Snd_GrphEdit_Click() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#Region "Counter"

    ''' <summary>
    ''' Asks for OK/Cancel confirmation, then writes one register to reset the Service A counter;
    ''' Cancel sends nothing. The counter handlers below all follow this shape and differ only in
    ''' the data value and the address given to SetMBVars.
    ''' </summary>
    Private Sub Btn_Counters_ServA_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Counters_ServA_Reset.Click
        Dim msgBoxStr As String, ErrCode As Byte

        ' This text is both the confirmation message and the start of the failure message.
        msgBoxStr = "Service A" & " Counter Reset"

        ' Only an OK answer enters the block. The dialog title comes from languageDict, so a
        ' missing "CounterReset" key would throw outside the Try block.
        If MsgBox(msgBoxStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Try

                ErrCode = 0
                ' The data value goes into the shared field before SetMBVars and the write,
                ' because the write takes no arguments and sends the prepared shared state. At
                ' address 8197 the values are 1 (all services) and 2, 4, 8, 16 and 32 (services A
                ' to E), each a distinct power of two.
                MBVariable.MBRegisterDataVar = 2
                SetMBVars(8197, 1, 1)

                ' A return of 1 is success and needs no message; any other code shows the "failed"
                ' box.
                ErrCode = Glb_WriteSingleRegister()
                If ErrCode = 1 Then
                Else
                    MsgBox(msgBoxStr & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)
                End If


            Catch ex As Exception
                ' The message text names ResetDevCounters, so every counter handler reports
                ' exceptions with the same prefix.
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If

    End Sub

    Private Sub Btn_Counters_ServB_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Counters_ServB_Reset.Click
        Dim msgBoxStr As String, ErrCode As Byte
        msgBoxStr = "Service B" & " Counter Reset"

        If MsgBox(msgBoxStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Try

                ErrCode = 0
                ' Service B uses data value 4 at the same address 8197 as the other service
                ' counters.
                MBVariable.MBRegisterDataVar = 4
                SetMBVars(8197, 1, 1)

                ErrCode = Glb_WriteSingleRegister()
                If ErrCode = 1 Then
                Else
                    MsgBox(msgBoxStr & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)
                End If


            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_ServC_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Counters_ServC_Reset.Click
        Dim msgBoxStr As String, ErrCode As Byte
        msgBoxStr = "Service C" & " Counter Reset"

        If MsgBox(msgBoxStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Try

                ErrCode = 0
                ' Service C uses data value 8 at address 8197.
                MBVariable.MBRegisterDataVar = 8
                SetMBVars(8197, 1, 1)

                ErrCode = Glb_WriteSingleRegister()
                If ErrCode = 1 Then
                Else
                    MsgBox(msgBoxStr & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)
                End If


            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_ServD_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Counters_ServD_Reset.Click
        Dim msgBoxStr As String, ErrCode As Byte
        msgBoxStr = "Service D" & " Counter Reset"

        If MsgBox(msgBoxStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Try

                ErrCode = 0
                ' Service D uses data value 16 at address 8197.
                MBVariable.MBRegisterDataVar = 16
                SetMBVars(8197, 1, 1)
                ErrCode = Glb_WriteSingleRegister()
                If ErrCode = 1 Then
                Else
                    MsgBox(msgBoxStr & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)
                End If


            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_ServE_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Counters_ServE_Reset.Click
        Dim msgBoxStr As String, ErrCode As Byte
        msgBoxStr = "Service E" & " Counter Reset"

        If MsgBox(msgBoxStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Try

                ErrCode = 0
                ' Service E uses data value 32 at address 8197.
                MBVariable.MBRegisterDataVar = 32
                SetMBVars(8197, 1, 1)
                ErrCode = Glb_WriteSingleRegister()
                If ErrCode = 1 Then
                Else
                    MsgBox(msgBoxStr & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)
                End If


            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_ServicesAll_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Counters_ServicesAll_Reset.Click
        Dim msgBoxStr As String, ErrCode As Byte
        msgBoxStr = "All Services" & " Counter Reset"

        If MsgBox(msgBoxStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Try

                ErrCode = 0
                ' Value 1 at address 8197 is the all-services reset, the lowest of the six values
                ' written to that address.
                MBVariable.MBRegisterDataVar = 1
                SetMBVars(8197, 1, 1)
                ErrCode = Glb_WriteSingleRegister()
                If ErrCode = 1 Then
                Else
                    MsgBox(msgBoxStr & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)
                End If


            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_RunHour_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Counters_RunHour_Reset.Click
        Dim msgBoxStr As String, ErrCode As Byte
        msgBoxStr = "Run Hour" & " Counter Reset"

        If MsgBox(msgBoxStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Try

                ErrCode = 0
                ' The hour counters use address 8196 instead of 8197. Value 32 here is the same
                ' number Service E uses, but it goes to a different register, so the two resets do
                ' not overlap.
                MBVariable.MBRegisterDataVar = 32
                SetMBVars(8196, 1, 1)

                ErrCode = Glb_WriteSingleRegister()
                If ErrCode = 1 Then
                Else
                    MsgBox(msgBoxStr & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)
                End If


            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_LoadHour_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Counters_LoadHour_Reset.Click
        Dim msgBoxStr As String, ErrCode As Byte
        msgBoxStr = "Load Hour" & " Counter Reset"

        If MsgBox(msgBoxStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Try

                ErrCode = 0
                ' Load Hour uses 128 at address 8196. The hour counter values are 32, 128, 256 and
                ' 512, each a distinct power of two.
                MBVariable.MBRegisterDataVar = 128
                SetMBVars(8196, 1, 1)

                ErrCode = Glb_WriteSingleRegister()
                If ErrCode = 1 Then
                Else
                    MsgBox(msgBoxStr & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)
                End If


            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_MotorStarHour_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Counters_MotorStarHour_Reset.Click
        Dim msgBoxStr As String, ErrCode As Byte
        msgBoxStr = "Motor Start Hour" & " Counter Reset"

        If MsgBox(msgBoxStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Try

                ErrCode = 0
                ' Motor Start Hour uses 256 at address 8196.
                MBVariable.MBRegisterDataVar = 256
                SetMBVars(8196, 1, 1)

                ErrCode = Glb_WriteSingleRegister()
                If ErrCode = 1 Then
                Else
                    MsgBox(msgBoxStr & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)
                End If


            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub

    Private Sub Btn_Counters_FanStarHour_Reset_Click(sender As Object, e As EventArgs) Handles Btn_Counters_FanStarHour_Reset.Click
        Dim msgBoxStr As String, ErrCode As Byte
        msgBoxStr = "Fan Start Hour" & " Counter Reset"

        If MsgBox(msgBoxStr, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then
            Try

                ErrCode = 0
                ' Fan Start Hour uses 512 at address 8196.
                MBVariable.MBRegisterDataVar = 512
                SetMBVars(8196, 1, 1)

                ErrCode = Glb_WriteSingleRegister()
                If ErrCode = 1 Then
                Else
                    MsgBox(msgBoxStr & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)
                End If


            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If

    End Sub
#End Region


    'Simulate Buttons DK70
#Region "Simulate Buttons DK70"
    ''' <summary>
    ''' Sends a key code only when it is above 0, so 0 sends nothing. The code is also kept in
    ''' MBVariable.SimButton. Exceptions here are swallowed without a message, although
    ''' SendSimulateButton reports its own failures.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UInt16)
        Try
            If ButIx > 0 Then
                MBVariable.SimButton = ButIx
                SendSimulateButton(MBVariable.SimButton)
            Else

            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes a key code to address 8193 in one single-register write. The address field is set
    ''' directly rather than through SetMBVars, and both fields are filled before the write reads
    ''' the shared state.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UInt16)
        Try

            MBVariable.MBRegisterDataVar = ButIx
            MBVariable.MBDtAddrVar = 8193 'CMF address

            ' Any result other than 1 gives a "write failed" message; the exception path shows the
            ' exception text instead.
            If Glb_WriteSingleRegister() <> 1 Then
                MsgBox("SendSimulateButton() : ---> write failed", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If


        Catch ex As Exception
            MsgBox("SendSimulateButton() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub Btn_Pnl_Up_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Up.Click
        ' The key codes are 4096 plus one distinct power of two: Up 4608 (4096 + 512), Left 4352
        ' (+256), Down 5120 (+1024), Right 4224 (+128), Run 4112 (+16) and Stop 4097 (+1).
        PrepareSimButton(4608)
    End Sub
    Private Sub Btn_Pnl_Up_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            ' Image 1 is the pressed look and MouseUp restores image 0. Errors, such as a missing
            ' image entry, are ignored so the click can still go through.
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)

        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Up_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)

        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Left_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Left.Click
        PrepareSimButton(4352)
    End Sub
    Private Sub Btn_Pnl_Left_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)

        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Left_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Down_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Down.Click
        PrepareSimButton(5120)
    End Sub
    Private Sub Btn_Pnl_Down_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Down_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Right_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Right.Click
        PrepareSimButton(4224)
    End Sub
    Private Sub Btn_Pnl_Right_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Right_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Run_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Run.Click
        PrepareSimButton(4112)
    End Sub
    Private Sub Btn_Pnl_Run_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Run.MouseDown
        Try
            Dim dwnValue As Integer = 0
            ' The Run key image depends on device LED status entry 9. When it is 0, the press
            ' shows image 1 and the release image 0; otherwise they are 3 and 2. The status is
            ' read at the moment of the mouse event.
            dwnValue = MBVariable.DevLedSts(9)
            If dwnValue = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(1)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(3)
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Run_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Run.MouseUp
        Try
            Dim dwnValue As Integer = 0
            dwnValue = MBVariable.DevLedSts(9)
            If dwnValue = 0 Then
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(0)
            Else
                Btn_Pnl_Run.BackgroundImage = MyBtnImg.RunBtnImg(2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Stop_Click(sender As Object, e As EventArgs) Handles Btn_Pnl_Stop.Click
        PrepareSimButton(4097)
    End Sub
    Private Sub Btn_Pnl_Stop_MouseDown(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Stop.MouseDown
        Try
            Dim dwnValue As Integer = 0
            ' The Stop key uses the same scheme with LED status entry 11: images 1 and 0 when it
            ' is 0, otherwise 3 and 2.
            dwnValue = MBVariable.DevLedSts(11)
            If dwnValue = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(1)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(3)
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub Btn_Pnl_Stop_MouseUp(sender As Object, e As MouseEventArgs) Handles Btn_Pnl_Stop.MouseUp
        Try
            Dim dwnValue As Integer = 0
            dwnValue = MBVariable.DevLedSts(11)
            If dwnValue = 0 Then
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(0)
            Else
                Btn_Pnl_Stop.BackgroundImage = MyBtnImg.StopBtnImg(2)
            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region


    Private Sub Btn_Cnfg_Mdl_TimeAdj_Click(sender As Object, e As EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        SetDeviceTime()
    End Sub
    ''' <summary>
    ''' Builds seven time words and sends them in one multi-register write to address 5120. The
    ''' words come from either the PC clock or the two pickers: the date from DtTmPckr_Cnfg_MdDate
    ''' and the time from DtTmPckr_Cnfg_MdTime.
    ''' </summary>
    Private Sub SetDeviceTime()
        Dim i As Int32
        Try
            ' In VB the bound 6 gives seven elements, indexes 0 to 6: year, month, day, day of
            ' week, hour, minute and second, in that order.
            Dim DevTmBuf(6) As UInt16

            If Me.RdBtn_Cnfg_MdPcTm.Checked = True Then
                ' Now is read once, so all seven fields come from the same instant and cannot
                ' straddle a second or minute change.
                Dim TmNow As DateTime = Now
                ' The year is sent as an offset from 2000. With Option Strict Off, the Integer
                ' result converts to UInt16 implicitly.
                DevTmBuf(0) = TmNow.Year - 2000
                DevTmBuf(1) = TmNow.Month
                DevTmBuf(2) = TmNow.Day
                ' DayOfWeek is the .NET enum, so Sunday is 0 and Saturday is 6.
                DevTmBuf(3) = TmNow.DayOfWeek
                DevTmBuf(4) = TmNow.Hour
                DevTmBuf(5) = TmNow.Minute
                DevTmBuf(6) = TmNow.Second
            Else
                ' A year before 2000 gives a negative value, which UInt16 cannot hold. The
                ' conversion throws, the catch reports it and nothing is written to the device.
                DevTmBuf(0) = Me.DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                DevTmBuf(1) = Me.DtTmPckr_Cnfg_MdDate.Value.Month
                DevTmBuf(2) = Me.DtTmPckr_Cnfg_MdDate.Value.Day
                DevTmBuf(3) = Me.DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                DevTmBuf(4) = Me.DtTmPckr_Cnfg_MdTime.Value.Hour
                DevTmBuf(5) = Me.DtTmPckr_Cnfg_MdTime.Value.Minute
                DevTmBuf(6) = Me.DtTmPckr_Cnfg_MdTime.Value.Second
            End If


            ' Copies the seven words into the shared write buffer. If the buffer has fewer than
            ' seven slots, the assignment throws and the catch reports it before anything is
            ' written.
            For i = 0 To 6
                MBVariable.MBWrRegBuf(i) = DevTmBuf(i)
            Next


            ' A block of 7 words matches the seven buffer entries just filled, sent as a single
            ' block starting at 5120.
            MBVariable.MBDtAddrVar = 5120
            MBVariable.MBWordOfBlckVar = 7
            MBVariable.MBNumOfBlckVar = 1
            ' A result other than 1 shows the localized connection-check message rather than the
            ' exception text.
            If Glb_WriteMultiRegister() <> 1 Then
                MsgBox(languageDict("Pleasechecktheconnection!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


    Private Sub UploadLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLogoToolStripMenuItem.Click
        ' A new logo form is created on every click and stored in MBVariable.FrmLogo before it is
        ' shown modally, so the shared field always points to the most recent instance.
        MBVariable.FrmLogo = New frmLogo
        MBVariable.FrmLogo.ShowDialog()
    End Sub

    Private Sub UploadLanguageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadLanguageToolStripMenuItem.Click
        UploadLanguage()
    End Sub

    ''' <summary>
    ''' Reads a language file and writes it to the device only when ReadLngFromFile returns True. A
    ''' False result, for example from an unread or unchanged file, sends nothing.
    ''' </summary>
    Private Sub UploadLanguage()
        Dim Updated As Boolean
        Updated = False

        ' Updated starts as False and is passed in. Only the returned value decides whether the
        ' device write happens.
        Updated = ReadLngFromFile(Updated)

        If Updated = True Then
            WriteLngToDevice()
        End If
    End Sub


End Class
End Namespace
