' Handles part of the main form's button and menu work: loading a parameter file into the
' configuration buffer, resetting device counters, packing the real-time clock, enabling a nested
' button by name, opening the sender chart editor, and simulating front-panel key presses. The
' device-facing handlers share one pattern. They place a value in MBRegisterDataVar and an address
' through SetMBVars or MBDtAddrVar, then call Glb_WriteSingleRegister, which takes no arguments
' and so works from those shared members; a return of 1 counts as success. File loading fills
' DevTypInfo and the passed buffer. The click handler that starts it saves the enabled state of
' the other buttons beforehand and restores it afterwards.
Namespace D9001D
Partial Public Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

#Region "Added Section"

#Region "File Read Write"
    ''' <summary>
    ''' Lets the user pick a .prm file and load it into DK411_ConfigBuffer. The enabled state of
    ''' each related button is captured before anything is disabled, so the end of the method can
    ''' put each one back. A successful load turns the device read, device write and file write
    ''' buttons on whatever their earlier state was.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click

        Dim Btn_RdFrmDevSts, Btn_WrToDevSts, Btn_WrToFileSts, Btn_RdEventLogFromDevice, Btn_WriteEventsToFileSts As Boolean

        ' Turned off while the dialog and load run, and turned back on at the end even when the
        ' dialog is cancelled.
        Btn_RdFrmFile.Enabled = False

        ' BtMdTlStrpMnItmSts is a class member, not a local, so the saved value lives outside this
        ' call until it is restored below.
        BtMdTlStrpMnItmSts = Me.BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False
        Btn_RdFrmDevSts = Btn_RdFrmDev.Enabled
        Btn_WrToDevSts = Btn_WrToDev.Enabled
        Btn_WrToFileSts = Btn_WrToFile.Enabled
        Btn_RdEventLogFromDevice = Btn_ReadEventLogFromDevice.Enabled
        Btn_ReadEventLogFromDevice.Enabled = False
        Btn_WriteEventsToFileSts = Btn_WriteEventsToFile.Enabled
        Btn_WriteEventsToFile.Enabled = False
        ' The states above are read before this call so that the restore at the end uses the
        ' values from before everything was disabled.
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)


        Dim dtStartTime As Date

        'Create a new instance of the OpenFileDialog
        Dim LoadPrm_OpenDlg1 As New OpenFileDialog
        Dim LoadPrm_FileInfo As System.IO.FileInfo

        'Return the folder from where the parameters were last saved (Reading and Saving Parameters)
        With LoadPrm_OpenDlg1
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            ' Opens in the folder stored by an earlier confirmed dialog.
            .InitialDirectory = My.Settings.CnfgPrmPath

            dtStartTime = Now
            If LoadPrm_OpenDlg1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'Call function to load parameters from .prm file
                If PrmtrsLoadToPrm(LoadPrm_OpenDlg1.FileName, DK411_ConfigBuffer) Then
                    'Update all the gui objects on the page
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)

                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")

                    ' Overwriting the saved states means the restore at the end enables these
                    ' buttons even if they were disabled before the click.
                    DeviceIsWriteable = True
                    Btn_WrToFileSts = True

                    Btn_RdFrmDevSts = True
                    Btn_WrToDevSts = True
                    Btn_WrToFileSts = True

                End If

                ' The folder is remembered whenever the user confirmed a file, whether or not the
                ' load succeeded.
                LoadPrm_FileInfo = New IO.FileInfo(LoadPrm_OpenDlg1.FileName)
                My.Settings.CnfgPrmPath = LoadPrm_FileInfo.DirectoryName
            End If

        End With

        Btn_RdFrmFile.Enabled = True

        ' Puts back each captured state, or the forced True values after a good load.
        Btn_RdFrmDev.Enabled = Btn_RdFrmDevSts
        Btn_WrToDev.Enabled = Btn_WrToDevSts
        Btn_WrToFile.Enabled = Btn_WrToFileSts
        Btn_ReadEventLogFromDevice.Enabled = Btn_RdEventLogFromDevice
        Btn_WriteEventsToFile.Enabled = Btn_WriteEventsToFileSts
        BtMdTlStrpMnItm.Enabled = BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Reads a parameter file laid out as three 16-bit words, then 4096 data bytes, then a 32-bit
    ''' checksum, so a valid file has at least 6 + 4096 + 4 = 4106 bytes; bytes after that are
    ''' ignored. The words go into DevTypInfo and the bytes into DataBuf as they are read. True is
    ''' returned only when the checksum matches and the first word equals &amp;HDC46. On a short
    ''' file, a mismatch or an exception, DevTypInfo is cleared, a message box is shown and False is
    ''' returned.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf As Byte()) As Boolean
        Dim Retflg As Boolean = False
        Dim fs As IO.FileStream = Nothing
        Try

            fs = New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim bnr As New IO.BinaryReader(fs)
            Dim i As Integer
            Dim checksum As Integer = 0
            Dim tempword As UInt16 = 0
            Dim tempdword As Integer = 0
            Dim filechksum As UInt32
            Dim projchksum As UInt32


            ' Shorter files fail here before anything is read.
            If fs.Length >= 4106 Then


                For i = 0 To 2
                    tempword = bnr.ReadUInt16
                    ' The checksum is a plain sum of the three words and each of the 4096 bytes,
                    ' each added as an unsigned value; for example words 1, 2, 3 with all-zero
                    ' bytes give 6, which the file's trailing UInt32 must equal.
                    checksum += tempword
                    DevTypInfo(i) = tempword
                Next

                For i = 0 To 4095
                    tempword = bnr.ReadByte
                    checksum += tempword
                    ' DataBuf is written in place, so it must have at least 4096 elements or the
                    ' exception path runs. On a checksum failure it still holds the file's bytes
                    ' even though False is returned.
                    DataBuf(i) = tempword

                Next
                filechksum = bnr.ReadUInt32
                projchksum = CType((checksum And &HFFFFFFFF), UInt32)

                ' Both comparisons are evaluated and both must hold.
                If (filechksum = projchksum) And (DevTypInfo(0) = &HDC46) Then
                    Retflg = True
                Else
                    Retflg = False
                    ' Only DevTypInfo is cleared on failure; DataBuf keeps what was read.
                    Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", vbExclamation, MsgBxPrgTitleStr)
                End If
            Else
                Retflg = False
                Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", vbExclamation, MsgBxPrgTitleStr)
            End If

            ' Closing the BinaryReader also closes the stream it wraps.
            bnr.Close()
            fs.Close()

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, MsgBxPrgTitleStr)
            Array.Clear(DevTypInfo, 0, DevTypInfo.Length)
            ' Releases the file handle when opening succeeded but a later read failed, for example
            ' by running past the end of the stream.
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try

        Return Retflg
    End Function

#End Region

#Region "Counter Reset"

    ''' <summary>
    ''' Asks for confirmation, then calls ResetCounters with fixed arguments and reports success
    ''' only when it returns True.
    ''' </summary>
    Private Sub Btn_ResetDemanValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim result As New System.Windows.Forms.DialogResult
        result = MessageBox.Show("This Action will reset Demand values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo)

        If (result = DialogResult.Yes) Then

            If ResetCounters(16387, 15, 86) = True Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else : MessageBox.Show("Counter Reset Failed")
            End If
        End If

    End Sub

#End Region

#End Region

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Clears the shared loop flag before the form is disposed and the application exits.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

#Region "Definitions for Controller Date Time Settings"

    ''' <summary>
    ''' Packs the current local time into 14 bytes: year, month, day, day of week, hour, minute and
    ''' second, in that order. Each value takes the two bytes IntToByte returns, with the first at
    ''' the even index, so the hour sits at bytes 8 and 9. If anything throws, the exception is
    ''' swallowed and the bytes not yet filled stay zero.
    ''' </summary>
    Private Function SetRTCtoDevice() As Byte()
        Dim retByteArray(13) As Byte

        Try
            Dim RTC_Buffer(6) As Integer

            'Fill RTC buffer with values
            Dim TmNow As DateTime = Now
            RTC_Buffer(0) = TmNow.Year
            RTC_Buffer(1) = TmNow.Month
            RTC_Buffer(2) = TmNow.Day
            ' DayOfWeek converts to 0 for Sunday through 6 for Saturday.
            RTC_Buffer(3) = TmNow.DayOfWeek
            RTC_Buffer(4) = TmNow.Hour
            RTC_Buffer(5) = TmNow.Minute
            RTC_Buffer(6) = TmNow.Second

            For i As Integer = 0 To RTC_Buffer.Length - 1
                Dim temp As Byte()
                temp = IntToByte(RTC_Buffer(i))
                retByteArray(i * 2) = temp(0)
                retByteArray((i * 2) + 1) = temp(1)
            Next

        Catch ex As Exception
        End Try

        Return retByteArray

    End Function

    ''' <summary>
    ''' Combines byte pairs into words in MBWrRegBuf, taking the low byte from the even index and
    ''' the high byte from the odd one, so bytes &amp;H34, &amp;H12 become &amp;H1234. A 14-byte
    ''' array fills MBWrRegBuf(0) to (6), and an empty array runs no iterations. Errors, such as
    ''' MBWrRegBuf being too short, are swallowed and leave the words already written in place.
    ''' </summary>
    Private Sub ConvBytesToInt(ByVal refByteArray As Byte())
        Try

            For i = 0 To CInt((refByteArray.Length / 2D) - 1)
                MBWrRegBuf(i) = CUShort(CUShort((CUShort(refByteArray(i * 2 + 1)) << 8)) Or CUInt(CUShort(refByteArray(i * 2))))
            Next

        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Enables or disables one button found by walking Pnl_Main's direct children. It looks for a
    ''' TabControl named strTabCntrlName, then a tab page whose TabIndex equals strTabPageIndex,
    ''' then a GroupBox named strGrpBxName, then a Button named strComponentName. TabIndex is the
    ''' tab-order property, not the page's position in the collection. If any level has no match
    ''' nothing changes, and every match at each level is visited, so duplicate names are all set.
    ''' </summary>
    Private Sub FindCompSetEnable(ByVal strComponentName As String, ByVal boolComponentEnable As Boolean, ByVal strTabCntrlName As String, ByVal strTabPageIndex As Integer, ByVal strGrpBxName As String)
        Try

            For Each FndCmpTabCntrl As Control In Pnl_Main.Controls
                If TypeOf FndCmpTabCntrl Is TabControl And FndCmpTabCntrl.Name = strTabCntrlName Then
                    For Each FndCmpTabPage As Control In FndCmpTabCntrl.Controls
                        If TypeOf FndCmpTabPage Is TabPage And FndCmpTabPage.TabIndex = strTabPageIndex Then
                            For Each FndCmpGrpBx As Control In FndCmpTabPage.Controls
                                If TypeOf FndCmpGrpBx Is GroupBox And FndCmpGrpBx.Name = strGrpBxName Then

                                    For Each FndCmpBtn As Control In FndCmpGrpBx.Controls
                                        If TypeOf FndCmpBtn Is Button And FndCmpBtn.Name = strComponentName Then
                                            FndCmpBtn.Enabled = boolComponentEnable
                                        End If
                                    Next
                                End If
                            Next
                        End If ' TabPage
                    Next
                End If ' TabCntrl
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the sender chart editor for the sender whose control was clicked. The clicked
    ''' control's parent must be a DK_ButtonSender, and its name picks page 0 to 3; any other name
    ''' leaves SndPgIx at its previous value. The chosen page and SndTableDK are handed to
    ''' objSenderChart_Glb before it is shown modally, and a failed cast lands in the message box
    ''' below.
    ''' </summary>
    Private Sub Btn_Snd_GrphEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim SndCntrl As DK_MultiControls.DK_ButtonSender = CType(CType(sender, Control).Parent, DK_MultiControls.DK_ButtonSender)

            If SndCntrl.Name = "BS_Cntrl_TempSensor-1" Then
                SndPgIx = 0
            ElseIf SndCntrl.Name = "BS_Cntrl_TempSensor-2" Then
                SndPgIx = 1
            ElseIf SndCntrl.Name = "BS_Cntrl_PressSensor-1" Then
                SndPgIx = 2
            ElseIf SndCntrl.Name = "BS_Cntrl_PressSensor-2" Then
                SndPgIx = 3
            End If

            objSenderChart_Glb.getSenderPgIdx = SndPgIx
            objSenderChart_Glb.getSetSenderTable = SndTableDK

            objSenderChart_Glb.ShowDialog()

        Catch ex As Exception
            MsgBox("Btn_Snd_GrphEdit_Click() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#Region "Counters"
    ''' <summary>
    ''' Each counter reset below follows one pattern: confirm, put a value in MBRegisterDataVar, set
    ''' the target with SetMBVars, write one register, and warn when Glb_WriteSingleRegister returns
    ''' anything but 1. The service resets all target 8197 and differ only in the value: 2, 4, 8, 16
    ''' and 32 for services A to E, and 1 for all services.
    ''' </summary>
    Private Sub Btn_Counters_ServA_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_ServA_Reset.Click
        Dim CountMassage As String = "Service A Counter Reset"
        If MsgBox(CountMassage, vbCritical + vbOKCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then

            Try
                Dim tmpByte As Byte = 0

                ' Assigned before the write because Glb_WriteSingleRegister takes no arguments and
                ' uses the shared value.
                MBRegisterDataVar = 2
                SetMBVars(8197, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                If tmpByte <> 1 Then MsgBox(CountMassage & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)

            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub
    Private Sub Btn_Counters_ServB_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_ServB_Reset.Click
        Dim CountMassage As String = "Service B Counter Reset"
        If MsgBox(CountMassage, vbCritical + vbOKCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then

            Try
                Dim tmpByte As Byte = 0

                MBRegisterDataVar = 4
                SetMBVars(8197, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                If tmpByte <> 1 Then MsgBox(CountMassage & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)

            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub
    Private Sub Btn_Counters_ServC_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_ServC_Reset.Click
        Dim CountMassage As String = "Service C Counter Reset"
        If MsgBox(CountMassage, vbCritical + vbOKCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then

            Try
                Dim tmpByte As Byte = 0

                MBRegisterDataVar = 8
                SetMBVars(8197, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                If tmpByte <> 1 Then MsgBox(CountMassage & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)

            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub
    Private Sub Btn_Counters_ServD_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_ServD_Reset.Click
        Dim CountMassage As String = "Service D Counter Reset"
        If MsgBox(CountMassage, vbCritical + vbOKCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then

            Try
                Dim tmpByte As Byte = 0

                MBRegisterDataVar = 16
                SetMBVars(8197, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                If tmpByte <> 1 Then MsgBox(CountMassage & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)

            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub
    Private Sub Btn_Counters_ServE_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_ServE_Reset.Click
        Dim CountMassage As String = "Service E Counter Reset"
        If MsgBox(CountMassage, vbCritical + vbOKCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then

            Try
                Dim tmpByte As Byte = 0

                MBRegisterDataVar = 32
                SetMBVars(8197, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                If tmpByte <> 1 Then MsgBox(CountMassage & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)

            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub
    Private Sub Btn_Counters_ServicesAll_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_ServicesAll_Reset.Click
        Dim CountMassage As String = "All Services Counter Reset"
        If MsgBox(CountMassage, vbCritical + vbOKCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then

            Try
                Dim tmpByte As Byte = 0

                MBRegisterDataVar = 1
                SetMBVars(8197, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                If tmpByte <> 1 Then MsgBox(CountMassage & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)

            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The hour counters target 8196 instead, with values 1, 2 and 4 for run, load and motor start
    ''' hours; the same values as the service resets therefore mean different counters depending on
    ''' the target.
    ''' </summary>
    Private Sub Btn_Counters_RunHour_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_RunHour_Reset.Click
        Dim CountMassage As String = "Run Hour Counter Reset"
        If MsgBox(CountMassage, vbCritical + vbOKCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then

            Try
                Dim tmpByte As Byte = 0

                MBRegisterDataVar = 1
                SetMBVars(8196, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                If tmpByte <> 1 Then MsgBox(CountMassage & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)

            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub
    Private Sub Btn_Counters_LoadHour_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_LoadHour_Reset.Click
        Dim CountMassage As String = "Load Hour Counter Reset"
        If MsgBox(CountMassage, vbCritical + vbOKCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then

            Try
                Dim tmpByte As Byte = 0

                MBRegisterDataVar = 2
                SetMBVars(8196, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                If tmpByte <> 1 Then MsgBox(CountMassage & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)

            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub
    Private Sub Btn_Counters_MotorStarHour_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Counters_MotorStarHour_Reset.Click
        Dim CountMassage As String = "Motor Start Hour Counter Reset"
        If MsgBox(CountMassage, vbCritical + vbOKCancel, languageDict("CounterReset") & "!") = MsgBoxResult.Ok Then

            Try
                Dim tmpByte As Byte = 0

                MBRegisterDataVar = 4
                SetMBVars(8196, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                If tmpByte <> 1 Then MsgBox(CountMassage & " failed", MsgBoxStyle.Critical, MsgBxPrgTitleStr)

            Catch ex As Exception
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End If
    End Sub
#End Region

#Region "Button Panel"

    ''' <summary>
    ''' Stores the key code in SimButton and forwards it; a code of 0 is ignored and nothing is
    ''' sent.
    ''' </summary>
    Private Sub PrepareSimButton(ByVal ButIx As UShort)
        Try
            If ButIx > 0 Then
                SimButton = ButIx
                SendSimulateButton(SimButton)


            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the key code to address 8193 by setting MBDtAddrVar directly rather than through
    ''' SetMBVars, then reports a failed write when the result is not 1.
    ''' </summary>
    Public Sub SendSimulateButton(ByVal ButIx As UShort)
        Try
            MBRegisterDataVar = ButIx
            MBDtAddrVar = 8193
            If Glb_WriteSingleRegister() <> 1 Then
                MsgBox("SendSimulateButton() : ---> write failed", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            MsgBox("SendSimulateButton() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Each panel button sends a fixed key code on click: 4608 up, 4097 left, 5120 down and 4224
    ''' right.
    ''' </summary>
    Private Sub Btn_Pnl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Up.Click
        PrepareSimButton(4608)
    End Sub
    ''' <summary>
    ''' Image index 1 is shown while the mouse is held and index 0 is restored on release; image
    ''' errors are swallowed.
    ''' </summary>
    Private Sub Btn_Pnl_Up_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseDown
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Up_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Up.MouseUp
        Try
            Btn_Pnl_Up.BackgroundImage = MyBtnImg.UpBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Left.Click
        PrepareSimButton(4097)
    End Sub
    Private Sub Btn_Pnl_Left_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseDown
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Left_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Left.MouseUp
        Try
            Btn_Pnl_Left.BackgroundImage = MyBtnImg.MenuMnsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Btn_Pnl_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Down.Click
        PrepareSimButton(5120)
    End Sub
    Private Sub Btn_Pnl_Down_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseDown
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Down_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Down.MouseUp
        Try
            Btn_Pnl_Down.BackgroundImage = MyBtnImg.DownBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Btn_Pnl_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Pnl_Right.Click
        PrepareSimButton(4224)
    End Sub
    Private Sub Btn_Pnl_Right_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseDown
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Btn_Pnl_Right_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_Pnl_Right.MouseUp
        Try
            Btn_Pnl_Right.BackgroundImage = MyBtnImg.MenuPlsBtnImg(0)
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
End Namespace
