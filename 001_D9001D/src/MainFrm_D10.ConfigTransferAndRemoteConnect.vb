' Moves a set of device parameters between this form's controls and two register buffers,
' MBRdRegBuf for values read in and MBWrRegBuf for values sent out, with .prm files and the
' connected device as the source or target. SetConfgPrgPrm spreads MBRdRegBuf entries 1 to 37 onto
' the page, and GetConfgPrgPrm gathers the same entries back into MBWrRegBuf. ReadFromFile,
' ReadFromDevice, WriteToFile and WriteToDevice each save the enabled state of the four transfer
' buttons, disable them while working, then restore or enable them. The button click handlers do
' no transfer themselves; they only set RequestType, RequestPending and FastRqstRspns.
' Remote_Connect picks a connection routine by type and then starts either ScadaStart or the
' polling timer.
Option Explicit On

Imports System.IO
Imports System.IO.Ports
Imports System.Windows
Imports System.Threading
Imports System.Resources
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
Imports MBCmd
Imports MBFnctn
Imports DK_MultiControls
Imports DataServices

Namespace D9001D
Partial Public Class MainFrm_D10
    Inherits System.Windows.Forms.Form

#Region "MENU"

    ''' <summary>
    ''' Loads a .prm file into MBRdRegBuf and shows it on the page; the chosen folder is kept in
    ''' CnfgPrmPathStr and My.Settings so the next dialog opens there.
    ''' </summary>
    Private Sub ReadFromFile()
        Dim PrmUpDwnFileDlg As OpenFileDialog
        Dim PrmUpDwnFileDirInfo As FileInfo
        Dim BtnRdFrmFileVal, BtnWrToDevVal, BtnWrToFileVal, BtnRdFrmDevVal As Boolean

        ' The four states are saved before anything is disabled, so the failure and cancel paths
        ' can put the buttons back exactly as they were.
        BtnRdFrmDevVal = Btn_RdFrmDev.Enabled
        BtnWrToDevVal = Btn_WrToDev.Enabled
        BtnRdFrmFileVal = Btn_RdFrmFile.Enabled
        BtnWrToFileVal = Btn_WrToFile.Enabled

        ' Disabling all four stops a second transfer from being started while the dialog or the
        ' load is still running.
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        PrmUpDwnFileDlg = New OpenFileDialog
        With PrmUpDwnFileDlg
            ' The title is looked up in languageDict, while the other dialogs in this file use
            ' literal text.
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now                                                 'The first time shows only the system date
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' On a successful load all four buttons are enabled, whatever they were before;
                ' only a failed load, a failed page update or a cancelled dialog restores the saved states.
                If (PrmtrsLoadToPrm(.FileName, MBRdRegBuf) AndAlso SetConfgPrgPrm() = 1) Then
                    MsgBox("ReadOK!", MsgBoxStyle.Information, MsgBxPrgTitleStr)
                    Btn_RdFrmDev.Enabled = True
                    Btn_WrToDev.Enabled = True
                    Btn_WrToFile.Enabled = True
                    Btn_RdFrmFile.Enabled = True
                Else
                    Btn_RdFrmDev.Enabled = BtnRdFrmDevVal
                    Btn_WrToDev.Enabled = BtnWrToDevVal
                    Btn_WrToFile.Enabled = BtnWrToFileVal
                    Btn_RdFrmFile.Enabled = BtnRdFrmFileVal
                End If

                ' The folder is remembered whenever the dialog returns OK, even if the load or the
                ' page update failed.
                PrmUpDwnFileDirInfo = New FileInfo(.FileName)
                CnfgPrmPathStr = PrmUpDwnFileDirInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            Else
                Btn_RdFrmDev.Enabled = BtnRdFrmDevVal
                Btn_WrToDev.Enabled = BtnWrToDevVal
                Btn_WrToFile.Enabled = BtnWrToFileVal
                Btn_RdFrmFile.Enabled = BtnRdFrmFileVal
            End If
        End With
    End Sub

    ''' <summary>
    ''' Unlike Btn_RdFrmFile_Click_1, this queues request 3 only when both ScanModeActive and
    ''' ConnectStatus are True.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If ( _
            ScanModeActive = True And _
            ConnectStatus = True) Then
            RequestType = 3
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Reads every register from the device through GetDeviceCnfgAll and sets the buttons from the
    ''' result flag rather than from the returned byte.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim BtnRdFrmFileVal, BtnWrToDevVal, BtnWrToFileVal, BtnRdFrmDevVal As Boolean
        BtnRdFrmDevVal = Btn_RdFrmDev.Enabled
        BtnWrToDevVal = Btn_WrToDev.Enabled
        BtnRdFrmFileVal = Btn_RdFrmFile.Enabled
        BtnWrToFileVal = Btn_WrToFile.Enabled

        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        Try
            GetDeviceCnfgAll()
            ' GetDeviceCnfgAll sets this flag False before reading and True only after a register
            ' read returning 1, so a stale True from an earlier read cannot pass here.
            If (ReadSequenceSuccesfullyDone = True) Then
                Btn_RdFrmDev.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Else
                ' Restoring the saved states also undoes GetDeviceCnfgAll disabling Btn_WrToDev:
                ' if the write button was enabled before the call, it is enabled again.
                TlStrp_ReadState.Text = "ReadPackageFail"
                Btn_RdFrmDev.Enabled = BtnRdFrmDevVal
                Btn_WrToDev.Enabled = BtnWrToDevVal
                Btn_WrToFile.Enabled = BtnWrToFileVal
                Btn_RdFrmFile.Enabled = BtnRdFrmFileVal
            End If
        Catch ex As Exception
            If (False) Then
                MsgBox("ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current page values to a .prm file; the buttons go back to their saved states
    ''' whether the save succeeds, fails or is cancelled.
    ''' </summary>
    Private Sub WriteToFile()
        Dim PrmUpDwnFldrDlg As SaveFileDialog
        Dim PrmUpDwnFileDirInfo As FileInfo

        Dim BtnRdFrmDevVal, BtnWrToDevVal, BtnRdFrmFileVal, BtnWrToFileVal As Boolean
        Try
            BtnRdFrmDevVal = Btn_RdFrmDev.Enabled
            BtnWrToDevVal = Btn_WrToDev.Enabled
            BtnRdFrmFileVal = Btn_RdFrmFile.Enabled
            BtnWrToFileVal = Btn_WrToFile.Enabled

            Btn_RdFrmDev.Enabled = False
            Btn_WrToDev.Enabled = False
            Btn_WrToFile.Enabled = False
            Btn_RdFrmFile.Enabled = False

            ' Copies the controls into MBWrRegBuf first, so the file holds what is on screen, not
            ' what was last read.
            GetAllPageCnfgData()

            PrmUpDwnFldrDlg = New SaveFileDialog
            With PrmUpDwnFldrDlg
                .Title = "ParametersSaveToFile"
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now                                                 'The first time shows only the system date
                ' The default name is built from PrmTypInfo(0) as four hex digits, the slave
                ' address padded to three digits and the time as ddMMyy_HHmmss; with PrmTypInfo(0)
                ' = 300 and MBSlvAddrVar = 5 it starts "Parameters_012C_ID005_". After a failed
                ' device read PrmTypInfo was cleared, so the hex part becomes 0000.
                .FileName = "Parameters_" + PrmTypInfo(0).ToString("X4") + "_ID" + String.Format("{0:000}", MBSlvAddrVar) + "_" + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)
                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                    Dim WrToFileSucc As Boolean
                    ' Only success gives a message; when PrmtrsSaveToPrm returns False the method
                    ' carries on silently and still remembers the folder.
                    WrToFileSucc = PrmtrsSaveToPrm(.FileName, MBWrRegBuf)
                    If (WrToFileSucc) Then
                        MsgBox("WriteOK", MsgBoxStyle.Information, "ParametersSaveToFile")
                    End If
                    PrmUpDwnFileDirInfo = New FileInfo(.FileName)
                    CnfgPrmPathStr = PrmUpDwnFileDirInfo.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With
            Btn_RdFrmDev.Enabled = BtnRdFrmDevVal
            Btn_WrToDev.Enabled = BtnWrToDevVal
            Btn_WrToFile.Enabled = BtnWrToFileVal
            Btn_RdFrmFile.Enabled = BtnRdFrmFileVal

        Catch ex As Exception
            MsgBox("WriteToFile() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Btn_RdFrmDev.Enabled = BtnRdFrmDevVal
            Btn_WrToDev.Enabled = BtnWrToDevVal
            Btn_WrToFile.Enabled = BtnWrToFileVal
            Btn_RdFrmFile.Enabled = BtnRdFrmFileVal
        End Try
    End Sub

    ''' <summary>
    ''' Sends the page values to the device only when ConnectStatus is True; after an attempt all
    ''' four buttons are enabled whether the write returned done or fail.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim BtnWrToDevVal As Boolean
        Dim BtnRdFrmFileVal, BtnWrToFileVal, BtnRdFrmDevVal As Boolean
        BtnRdFrmDevVal = Btn_RdFrmDev.Enabled
        BtnWrToDevVal = Btn_WrToDev.Enabled
        BtnRdFrmFileVal = Btn_RdFrmFile.Enabled
        BtnWrToFileVal = Btn_WrToFile.Enabled

        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        Dim WriteMultiRegisterState As Byte
        Try
            If (ConnectStatus = True) Then                                      'Check all status of variables bebore writing to the device.
                WriteMultiRegisterState = 0
                ' The controls are gathered into MBWrRegBuf before the write, so the device
                ' receives the values now on screen.
                GetAllPageCnfgData()
                TlStrp_ReadState.Text = "WriteStarted"
                ' 38 is one more than the highest register index, 37, that GetConfgPrgPrm fills.
                SetMBVars(&H0, 38, 1)
                ' This replaces the literal text set just above with the languageDict entry for
                ' the same key.
                TlStrp_ReadState.Text = languageDict("WriteStarted")
                SetPrgrssBrVal(False, 64, 32, 1, &H0)
                WriteMultiRegisterState = Glb_WriteMultiRegister()
                ' Any result other than 1 is shown as a failure.
                TlStrp_ReadState.Text = If(WriteMultiRegisterState = 1, "WriteDone", "WriteFail")
                Btn_RdFrmDev.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_RdFrmFile.Enabled = True

            Else
                MsgBox("Not connected", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                ' When not connected, nothing is written and the buttons return to their saved
                ' states.
                Btn_RdFrmDev.Enabled = BtnRdFrmDevVal
                Btn_WrToDev.Enabled = BtnWrToDevVal
                Btn_WrToFile.Enabled = BtnWrToFileVal
                Btn_RdFrmFile.Enabled = BtnRdFrmFileVal
            End If

        Catch ex As Exception
            MsgBox("WriteToDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            TlStrp_ReadState.Text = "WriteFail"
            Btn_RdFrmDev.Enabled = BtnRdFrmDevVal
            Btn_WrToDev.Enabled = BtnWrToDevVal
            Btn_WrToFile.Enabled = BtnWrToFileVal
            Btn_RdFrmFile.Enabled = BtnRdFrmFileVal
        End Try


    End Sub

    ''' <summary>
    ''' Reads all holding registers into MBRdRegBuf and, on success, shows them on the page; it
    ''' returns 1 on success, the read result otherwise, and 0 if an exception is caught.
    ''' </summary>
    Public Function GetDeviceCnfgAll() As Byte
        Dim ReadResult As Byte
        Try
            ReadResult = 0
            ' The device type is copied before the read; on failure PrmTypInfo is cleared again,
            ' so it holds a type only after a good read.
            PrmTypInfo(0) = DevTypInfo(0)                                               ' Device type information is saved to parameter type information
            ' Clearing first means values from an earlier read or file load are gone before this
            ' read starts.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)                               ' Clear the reading buffer array
            SetMBVars(&H0, 38, 1)                                                       ' Set variables .....
            TlStrp_ReadState.Text = "ReadStarted"                                       ' Set read status label on the menu strip of main form
            ReadSequenceSuccesfullyDone = False                                         ' Set read status as false
            ReadResult = Glb_ReadHoldingRegister()                                      ' Read all registers
            If (ReadResult = 1) Then
                ' Its result is not checked, so ReadDone and the success flag follow the register
                ' read alone, even if a control rejects a value.
                SetConfgPrgPrm()                                                        ' Show the read values from the buffer array
                Btn_WrToDev.Enabled = True                                              ' When read is succesfull, enable write to button to write
                TlStrp_ReadState.Text = "ReadDone"                                      ' Show status on the menu strip
                ReadSequenceSuccesfullyDone = True                                      ' Show the succesfull reading status
                SetPrgrssBrVal(False, 64, 32, 1, &H0)
            Else
                Btn_WrToDev.Enabled = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)                           ' Clear the parameter type id array
                TlStrp_ReadState.Text = "ReadFail"                                      ' Show status on the menu strip
                SetPrgrssBrVal(False, 64, 32, 1, &H0)
                ReadSequenceSuccesfullyDone = False                                     ' Show read status as false
            End If
            Return ReadResult

        Catch ex As Exception
            If (False) Then
                MsgBox("GetDeviceCnfgAll() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            SetPrgrssBrVal(False, 64, 32, 1, &H0)
            TlStrp_ReadState.Text = "ReadFail"                                      ' Show status on the menu strip
            ' On an exception ReadSequenceSuccesfullyDone stays as set at the start of the method,
            ' False unless the exception came before that step.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Wraps GetConfgPrgPrm and ignores its 0 or 1 result, so callers go on to save or write
    ''' whatever MBWrRegBuf then holds.
    ''' </summary>
    Private Sub GetAllPageCnfgData()                                                'Get all data from pages

        Try

            GetConfgPrgPrm()

        Catch ex As Exception
            If (False) Then
                MsgBox("GetAllPageCnfgData() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 when every register was placed in its control. An exception, such as a combo index
    ''' out of range, stops at that control and returns 0, so the controls set before it keep the
    ''' new values and the rest keep the old ones.
    ''' </summary>
    Private Function SetConfgPrgPrm() As Byte
        Try
            ' Setting a numeric control raises its ValueChanged handler, which moves the matching
            ' track bar when AllEvntEnb is True.
            SetNumUpDwnValue(NumUpDwn_SoftStartTimer, CType(MBRdRegBuf(6), Int16))
            ' The register value is used directly as the list position, so it must be within the
            ' combo's item count.
            CmbBx_RegulationTopology.SelectedIndex = CType(MBRdRegBuf(7), Int16)
            ' Any non-zero register converts to True, and zero to False.
            ChckBx_SyncInputEnable.Checked = CType(MBRdRegBuf(12), Boolean)
            ChckBx_AuxInputEnable.Checked = CType(MBRdRegBuf(13), Boolean)

            SetNumUpDwnValue(NumUpDwn_NominalVoltage, CType(MBRdRegBuf(1), Int16))
            SetNumUpDwnValue(NumUpDwn_AlternatorHighVoltWarnLim, CType(MBRdRegBuf(2), Int16))
            SetNumUpDwnValue(NumUpDwn_AlternatorHighVoltShutdownLim, CType(MBRdRegBuf(3), Int16))
            SetNumUpDwnValue(NumUpDwn_AlternatorHighVoltDelayTimer, CType(MBRdRegBuf(4), Int16))
            SetNumUpDwnValue(NumUpDwn_SoftStartThresholdVolt, CType(MBRdRegBuf(5), Int16))
            SetNumUpDwnValue(NumUpDwn_TrimVoltage, CType(MBRdRegBuf(14), Int16))

            SetNumUpDwnValue(NumUpDwn_GlobalGain, CType(MBRdRegBuf(8), Int16))
            SetNumUpDwnValue(NumUpDwn_ProportionalGain, CType(MBRdRegBuf(9), Int16))
            SetNumUpDwnValue(NumUpDwn_IntegralGain, CType(MBRdRegBuf(10), Int16))
            SetNumUpDwnValue(NumUpDwn_DifferentialGain, CType(MBRdRegBuf(11), Int16))

            SetNumUpDwnValue(NumUpDwn_DroopVoltage, CType(MBRdRegBuf(16), Int16))
            SetNumUpDwnValue(NumUpDwn_MaximumDroopCurrent, CType(MBRdRegBuf(17), Int16))
            CmbBx_DroopEnable.SelectedIndex = CType(MBRdRegBuf(15), Int16)

            SetNumUpDwnValue(NumUpDwn_MaximumExcitationCurrent, CType(MBRdRegBuf(18), Int16))
            SetNumUpDwnValue(NumUpDwn_MinimumExcitationCurrent, CType(MBRdRegBuf(19), Int16))
            ' Registers 20, 24 and 25 hold tenths: a register value of 35 is shown as 3.5.
            SetNumUpDwnValue(NumUpDwn_ExcitationCurrentHighAlarmLimit, ((CType(MBRdRegBuf(20), Decimal)) / 10))
            SetNumUpDwnValue(NumUpDwn_AlternatorCurrentHighAlarmLimit, CType(MBRdRegBuf(21), Int16))
            SetNumUpDwnValue(NumUpDwn_ExcAltCurrAlarmDelayTmr, CType(MBRdRegBuf(22), Int16))
            SetNumUpDwnValue(NumUpDwn_AlternatorCurrentTransRatio, CType(MBRdRegBuf(23), Int16))

            SetNumUpDwnValue(NumUpDwn_KneeSetpoint1, ((CType(MBRdRegBuf(24), Decimal)) / 10))
            SetNumUpDwnValue(NumUpDwn_KneeSetpoint2, ((CType(MBRdRegBuf(25), Decimal)) / 10))
            SetNumUpDwnValue(NumUpDwn_KneeTargetVoltage, CType(MBRdRegBuf(26), Int16))
            ' Register 27 holds steps of 5: a register value of 12 is shown as 60.
            SetNumUpDwnValue(NumUpDwn_KneeRecoveryRampRate, CType(MBRdRegBuf(27) * 5, Int16))
            SetNumUpDwnValue(NumUpDwn_LowFrequencyAlarmDelayTimer, CType(MBRdRegBuf(28), Int16))

            SetNumUpDwnValue(NumUpDwn_DevInternalTempHighLimit, CType(MBRdRegBuf(29), Int16))
            SetNumUpDwnValue(NumUpDwn_AlternatorTempHighLimit, CType(MBRdRegBuf(30), Int16))
            SetNumUpDwnValue(NumUpDwn_TempAlarmDelayTimer, CType(MBRdRegBuf(31), Int16))
            CmbBx_AlternatorTempSensorType.SelectedIndex = CType(MBRdRegBuf(32), Int16)

            SetNumUpDwnValue(NumUpDwn_SlvAdr, CType(MBRdRegBuf(33), Int16))
            CmbBx_BaudRate.SelectedIndex = CType(MBRdRegBuf(34), Int16)
            ChckBx_CanbusControlEnable.Checked = CType(MBRdRegBuf(37), Boolean)

            SetNumUpDwnValue(NumUpDwn_RestoreConfig, CType(MBRdRegBuf(36), Int16))
            ChckBx_SaveConfig.Checked = CType(MBRdRegBuf(35), Boolean)

            ' Assigning to the function name sets the return value without leaving, so this runs
            ' only after every control was set.
            SetConfgPrgPrm = 1
        Catch ex As Exception
            If (False) Then
                MsgBox("SetConfgPrgPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            SetConfgPrgPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' The inverse of SetConfgPrgPrm, using the same index for each control; it returns 1 when all
    ''' were copied and 0 on an exception, in which case entries after the failing one keep their
    ''' earlier values.
    ''' </summary>
    Private Function GetConfgPrgPrm() As Byte
        Try
            MBWrRegBuf(6) = NumUpDwn_SoftStartTimer.Value
            MBWrRegBuf(7) = CmbBx_RegulationTopology.SelectedIndex
            MBWrRegBuf(12) = ChckBx_SyncInputEnable.Checked
            MBWrRegBuf(13) = ChckBx_AuxInputEnable.Checked

            MBWrRegBuf(1) = NumUpDwn_NominalVoltage.Value
            MBWrRegBuf(2) = NumUpDwn_AlternatorHighVoltWarnLim.Value
            MBWrRegBuf(3) = NumUpDwn_AlternatorHighVoltShutdownLim.Value
            MBWrRegBuf(4) = NumUpDwn_AlternatorHighVoltDelayTimer.Value
            MBWrRegBuf(5) = NumUpDwn_SoftStartThresholdVolt.Value
            MBWrRegBuf(14) = NumUpDwn_TrimVoltage.Value

            MBWrRegBuf(8) = NumUpDwn_GlobalGain.Value
            MBWrRegBuf(9) = NumUpDwn_ProportionalGain.Value
            MBWrRegBuf(10) = NumUpDwn_IntegralGain.Value
            MBWrRegBuf(11) = NumUpDwn_DifferentialGain.Value

            MBWrRegBuf(16) = NumUpDwn_DroopVoltage.Value
            MBWrRegBuf(17) = NumUpDwn_MaximumDroopCurrent.Value
            MBWrRegBuf(15) = CmbBx_DroopEnable.SelectedIndex

            MBWrRegBuf(18) = NumUpDwn_MaximumExcitationCurrent.Value
            MBWrRegBuf(19) = NumUpDwn_MinimumExcitationCurrent.Value
            ' Multiplying by 10 undoes the division on read: 3.5 on screen is stored as 35.
            MBWrRegBuf(20) = NumUpDwn_ExcitationCurrentHighAlarmLimit.Value * 10

            MBWrRegBuf(21) = NumUpDwn_AlternatorCurrentHighAlarmLimit.Value
            MBWrRegBuf(22) = NumUpDwn_ExcAltCurrAlarmDelayTmr.Value
            MBWrRegBuf(23) = NumUpDwn_AlternatorCurrentTransRatio.Value

            MBWrRegBuf(24) = NumUpDwn_KneeSetpoint1.Value * 10
            MBWrRegBuf(25) = NumUpDwn_KneeSetpoint2.Value * 10
            MBWrRegBuf(26) = NumUpDwn_KneeTargetVoltage.Value
            ' Dividing by 5 undoes the read scaling: 60 is stored as 12. A value that is not a
            ' multiple of 5 gives a fraction, which is then converted to the buffer's element
            ' type.
            MBWrRegBuf(27) = NumUpDwn_KneeRecoveryRampRate.Value / 5
            MBWrRegBuf(28) = NumUpDwn_LowFrequencyAlarmDelayTimer.Value

            MBWrRegBuf(29) = NumUpDwn_DevInternalTempHighLimit.Value
            MBWrRegBuf(30) = NumUpDwn_AlternatorTempHighLimit.Value
            MBWrRegBuf(31) = NumUpDwn_TempAlarmDelayTimer.Value
            MBWrRegBuf(32) = CmbBx_AlternatorTempSensorType.SelectedIndex

            MBWrRegBuf(33) = NumUpDwn_SlvAdr.Value
            MBWrRegBuf(34) = CmbBx_BaudRate.SelectedIndex
            ' Entry 0 of MBWrRegBuf is never set here, so it keeps whatever value it already had.
            MBWrRegBuf(37) = ChckBx_CanbusControlEnable.Checked

            MBWrRegBuf(36) = NumUpDwn_RestoreConfig.Value
            MBWrRegBuf(35) = ChckBx_SaveConfig.Checked
            GetConfgPrgPrm = 1
        Catch ex As Exception
            If (False) Then
                MsgBox("GetConfgPrgPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            GetConfgPrgPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Runs the routine for the chosen connection type; when ConnectStatus is True afterwards,
    ''' CancelMonitoring True leads to ScadaStart, False enables PollingTimer, and when it is False
    ''' neither starts.
    ''' </summary>
    Sub Remote_Connect()                               'Remote connection request executes from main maenu click

        ' With any other connection type, no connect routine runs, but the ConnectStatus
        ' checks below still run.
        Select Case ConnectionDataPack.ConnectionType
            Case ConnectionTypes.TCPIP
                Remote_TCP_Connect()
            Case ConnectionTypes.USB
                Remote_USB_Connect()
            Case ConnectionTypes.SERIAL
                Remote_Serial_Connect()
        End Select
        If (ConnectStatus = True And ConnectionDataPack.CancelMonitoring = True) Then
            ScadaStart()
        ElseIf (ConnectStatus = True And ConnectionDataPack.CancelMonitoring = False) Then
            PollingTimer.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' These routines do not open the link; they read ConnectStatus as it stands and call
    ''' FindDevice only when it is already True.
    ''' </summary>
    Private Sub Remote_TCP_Connect()                                    'Remote connection within TCP/IP type
        ' Clearing RequestPending drops any button request queued before the connection.
        RequestPending = False
        ' ConnectType is 1 here, 2 for USB and 0 for serial.
        ConnectType = 1                                                 'Local state for remote TCP/IP communication type
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If (ConnectStatus) Then
            FindDevice()
        End If
        TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub

    Private Sub Remote_USB_Connect()                                    'Remote connection within USB type
        RequestPending = False
        ConnectType = 2                                                 'Local state for remote USB communication type
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If (ConnectStatus) Then
            Dim result As String
            result = FindDevice()
        End If
        TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub

    Private Sub Remote_Serial_Connect()                     'Remote connection within serial type
        ' Port name, baud rate and parity are copied from MBSerPort before the shared setup, so
        ' they match the port in use.
        PortName = MBSerPort.PortName
        BaudSet = MBSerPort.BaudRate
        ParitySet = MBSerPort.Parity

        RequestPending = False
        ConnectType = 0                                                 'Local state for remote serial communication type
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If (ConnectStatus) Then
            Dim result As String
            result = FindDevice()
        End If
        TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub

#End Region

#Region "RADIO_BUTTONS"

#End Region

#Region "MAIN_BUTTONS"

#End Region

#Region "TABCONTROL"
    'ALL TABCONTROL START MESSAGES ARE HERE---------------------------


    '----------------TABCONTROL
    Private Sub Btn_RdFrmDev_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        ' Every button writes the same RequestType variable, so a click made before a request is
        ' taken replaces the earlier one: codes 2, 3, 4 and 5 come from the read-device,
        ' read-file, write-device and write-file buttons.
        RequestType = &H2
        RequestPending = True
        FastRqstRspns = True

    End Sub
    Private Sub Btn_WrToDev_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click

        RequestType = &H4              ' Write to device 
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_WrToFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        RequestType = &H5
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_RdFrmFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click

        RequestType = &H3
        RequestPending = True
        FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' On tab 0 each button gets its own current state back, so nothing changes. On any other tab
    ''' the two read buttons are forced on and the two write buttons keep their state, so a disabled
    ''' Btn_RdFrmDev becomes enabled there.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        Dim BtnRdFrmFileVal, BtnWrToDevVal, BtnWrToFileVal, BtnRdFrmDevVal As Boolean
        BtnRdFrmDevVal = Btn_RdFrmDev.Enabled
        BtnWrToDevVal = Btn_WrToDev.Enabled
        BtnRdFrmFileVal = Btn_RdFrmFile.Enabled
        BtnWrToFileVal = Btn_WrToFile.Enabled

        If (TbCntrl_MainsCnfg.SelectedIndex = 0) Then
            Btn_RdFrmDev.Enabled = BtnRdFrmDevVal
            Btn_WrToDev.Enabled = BtnWrToDevVal
            Btn_RdFrmFile.Enabled = BtnRdFrmFileVal
            Btn_WrToFile.Enabled = BtnWrToFileVal
        Else
            Btn_RdFrmDev.Enabled = True
            Btn_WrToDev.Enabled = BtnWrToDevVal
            Btn_RdFrmFile.Enabled = True
            Btn_WrToFile.Enabled = BtnWrToFileVal
        End If
    End Sub

#Region "General Group"

#Region "Soft Start Timer"
    ''' <summary>
    ''' The track bar follows the numeric control only while AllEvntEnb is True. The decimal value
    ''' is converted to the track bar's integer, and a value outside the track bar's range throws.
    ''' </summary>
    Private Sub NumUpDwn_SoftStartTimer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SoftStartTimer.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_SoftStartTimer.Value = NumUpDwn_SoftStartTimer.Value
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised by user moves of the track bar, not by setting its Value in code, so this
    ''' pair of handlers does not call each other in a loop.
    ''' </summary>
    Private Sub TrckBr_SoftStartTimer_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_SoftStartTimer.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_SoftStartTimer.Value = TrckBr_SoftStartTimer.Value
        End If
    End Sub
#End Region

#Region "Nominal Voltage"
    Private Sub NumUpDwn_NominalVoltage_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_NominalVoltage.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_NominalVoltage.Value = NumUpDwn_NominalVoltage.Value
        End If
    End Sub

    Private Sub TrckBr_NominalVoltage_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_NominalVoltage.Scroll
        If (AllEvntEnb = True) Then
            NumUpDwn_NominalVoltage.Value = TrckBr_NominalVoltage.Value
        End If
    End Sub

#End Region

#Region "Alternator High Voltage Warning Limit"
    ''' <summary>
    ''' Only the numeric-to-track-bar direction is handled for this limit; track bar moves do not
    ''' update the numeric control here.
    ''' </summary>
    Private Sub NumUpDwn_AlternatorHighVoltWarnLim_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_AlternatorHighVoltWarnLim.ValueChanged
        If (AllEvntEnb = True) Then
            TrckBr_AlternatorHighVoltWarnLim.Value = NumUpDwn_AlternatorHighVoltWarnLim.Value
        End If
    End Sub


#End Region

#End Region

#End Region


End Class
End Namespace
