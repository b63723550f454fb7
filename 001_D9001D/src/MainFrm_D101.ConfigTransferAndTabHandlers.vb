' Moves a generator-controller parameter set between a .prm file, the Modbus register buffers and
' the connected device, keeps the configuration tree views in step with the tab controls, and
' queues counter-reset requests. The four transfer routines share one pattern: each snapshots the
' Enabled state of the transfer buttons and the toolbar item, disables them, does its work, then
' restores them. File and device reads fill MBVariable.MBRdRegBuf and then run InitCnfgDigIO and
' the SetPage... calls, while the write paths call GetAllPageCnfgData before sending or saving
' MBVariable.MBWrRegBuf. The click handlers usually do not run the transfer themselves: they set
' RequestType (2 to 6), RequestPending and MBVariable.FastRqstRspns and leave the work to whatever
' consumes those fields, and the file handlers run directly only when scan mode is off or there is
' no connection.
#Region " Imports "

Imports System
Imports System.IO
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

#End Region ' Imports

Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits Form

#Region "Button Emulators Events"

#Region "IO Control"

#Region "File & Device"

#Region "ReadFromFile"

    ''' <summary>
    ''' Lets the user choose a .prm file and loads it into MBVariable.MBRdRegBuf with
    ''' PrmtrsLoadToPrm. The pages are refreshed only when that load returns True. Every button's
    ''' Enabled state is captured first and restored at the end, with two exceptions: Btn_RdFrmFile
    ''' is always turned back on, and both write buttons are forced on after a successful load.
    ''' </summary>
    Private Sub ReadFromFileNoScada()
        Dim WritePbBt As Boolean
        Dim WritePbBt1 As Boolean
        Dim ReadPbBt As Boolean
        Dim Scd_Evnt_Read_PbBt As Boolean
        Dim Scd_Evnt_Write_PbBt As Boolean

        ' ReadFromFile Button Disable
        Btn_RdFrmFile.Enabled = False
        ' The toolbar item's state goes into the shared field MBVariable.BtMdTlStrpMnItmSts
        ' instead of a local variable. Restoring it at the end reads that field back, so nothing
        ' in between may overwrite it.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        'ReadFromDevice Button Disable
        ReadPbBt = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        ' WriteToDevice Button Disable
        WritePbBt = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        ' WriteToFile Button Disable
        WritePbBt1 = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        'Scada Read Write PushButtons
        Scd_Evnt_Read_PbBt = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Scd_Evnt_Write_PbBt = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim OpenFileDlg As New OpenFileDialog
        Dim DirInfo As FileInfo
        With OpenFileDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            ' CnfgPrmPathStr is updated after each confirmed dialog below, so the next open or
            ' save dialog starts in the folder that was used last.
            .InitialDirectory = CnfgPrmPathStr
            FileSaveTime = Now
            If .ShowDialog = DialogResult.OK Then
                ' If PrmtrsLoadToPrm returns False, no page is refreshed and DeviceIsWriteable is
                ' left alone. The saved write-button states are kept, so they come back exactly as
                ' they were before the click.
                If PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) Then

                    ' GetDeviceCnfgAllFrmFile runs first. InitCnfgDigIO and the five SetPage calls
                    ' then follow in the same order as in ReadFromDevice, so the pages are filled
                    ' the same way whichever source was read.
                    GetDeviceCnfgAllFrmFile()

                    InitCnfgDigIO()

                    SetPageModuleConfig()
                    SetPageGensConfig()
                    SetPageMainsConfig()
                    SetPageEngConfig()
                    SetPageCommConfig()

                    ' read from file successfully done
                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

                    ' The snapshot flags for both write buttons are overwritten with True here.
                    ' The restore block below then enables Btn_WrToDev and Btn_WrToFile even if
                    ' they were disabled before the file was read.
                    DeviceIsWriteable = True

                    WritePbBt1 = True
                    WritePbBt = True
                End If
                ' save last dir info
                DirInfo = New FileInfo(.FileName)
                CnfgPrmPathStr = DirInfo.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            End If
        End With

        ' ReadFromFile Button Available
        Btn_RdFrmFile.Enabled = True

        ' ReadFromDevice Button Available
        Btn_RdFrmDev.Enabled = ReadPbBt

        ' WriteToDevice Button Available
        Btn_WrToDev.Enabled = WritePbBt

        ' WriteToFile Button Available
        Btn_WrToFile.Enabled = WritePbBt1

        'Scada Read Write Buttons
        Btn_Scd_Evnt_Read.Enabled = Scd_Evnt_Read_PbBt
        Btn_Scd_Evnt_Write.Enabled = Scd_Evnt_Write_PbBt

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' While scan mode is active and a connection exists, the read is only queued as RequestType 3
    ''' with RequestPending and FastRqstRspns set. Otherwise the file is read at once through
    ''' ReadFromFileNoScada. Both operands of And are plain Booleans, so evaluating both of them has
    ''' no side effect.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = 3
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            ReadFromFileNoScada()
        End If
    End Sub

#End Region ' ReadFromFile

#Region "ReadFromDevice"

    ''' <summary>
    ''' Reads the whole configuration from the device with GetDeviceCnfgAll while the pages and
    ''' buttons are disabled. Success is judged by the ReadSequenceSuccesfullyDone flag, not by a
    ''' return value. Btn_WrToDev and Btn_WrToFile are disabled here but are not part of the restore
    ''' at the end, while both read buttons are always turned back on.
    ''' </summary>
    Private Sub ReadFromDevice()
        ' disable all configuration pages
        AllConfgTbPgEnbDis(False)

        ' ReadFromDevice Button Disable
        Btn_RdFrmDev.Enabled = False

        ' WriteToDevice Button Disable
        Btn_WrToDev.Enabled = False

        ' WriteToFile Button Disable
        Btn_WrToFile.Enabled = False

        ' ReadFromFile Button Disable
        Btn_RdFrmFile.Enabled = False

        ' The shared toolbar snapshot is taken here and restored at the end, the same way as in
        ' the file routines.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        ' Scada Read Write Buttons Disable
        Dim Scd_Evnt_Read_PbBt As Boolean
        Dim Scd_Evnt_Write_PbBt As Boolean
        Scd_Evnt_Read_PbBt = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Scd_Evnt_Write_PbBt = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim GetDevCnfgOK As Boolean
        Try
            ' read configuration from device
            GetDeviceCnfgAll()
            ' get all page data from read.register buffer

            GetDevCnfgOK = ReadSequenceSuccesfullyDone

            If GetDevCnfgOK = True Then

                ' On success the pages are rebuilt from the read buffer in the same order as the
                ' file read, and then GetDevConStatus is called.
                InitCnfgDigIO()

                SetPageModuleConfig()
                SetPageGensConfig()
                SetPageMainsConfig()
                SetPageEngConfig()
                SetPageCommConfig()

                GetDevConStatus()

                ' enable write to device button
                DeviceIsWriteable = True

            Else
                ' On failure only the status strip text changes. The pages keep their old values
                ' and DeviceIsWriteable is not touched.
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If

        Catch ex As Exception
            ' enable all configuration pages
            AllConfgTbPgEnbDis(True)

            ' GetDevCnfgOK is forced to False just before it is tested, so the exception message
            ' box is always shown. AllConfgTbPgEnbDis(True) runs again after the Try block, so the
            ' pages get re-enabled twice on this path.
            GetDevCnfgOK = False

            If Not GetDevCnfgOK Then
                MsgBox("ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        ' ReadFromDevice Button Available
        Btn_RdFrmDev.Enabled = True

        ' ReadFromFile Button Available
        Btn_RdFrmFile.Enabled = True

        'Scada Read Write Buttons
        Btn_Scd_Evnt_Read.Enabled = Scd_Evnt_Read_PbBt
        Btn_Scd_Evnt_Write.Enabled = Scd_Evnt_Write_PbBt

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        ' enable all configuration pages
        AllConfgTbPgEnbDis(True)
    End Sub

#End Region 'ReadFromDevice

#Region "WriteToFile"

    ' please check click_event function
    Private Sub WriteToFile()
        ' Writes the current page contents to a .prm file. GetAllPageCnfgData collects the pages
        ' first. SetWrRegBufChckSum(True) runs before the save and SetWrRegBufChckSum(False) after
        ' it, on the normal, cancel and exception paths alike. Every button's Enabled state is
        ' captured at the start and restored exactly at the end.
        Dim WriteFlOk As Boolean
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            ' WriteToDevice Button Disable
            Dim WritePbBt As Boolean
            WritePbBt = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False

            'ReadFromDevice Button Disable
            Dim ReadPbBt As Boolean
            ReadPbBt = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False

            ' WriteToFile Button Disable
            Dim WritePbBt1 As Boolean
            WritePbBt1 = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False

            ' ReadFromFile Button Disable
            Dim ReadPbBt1 As Boolean
            ReadPbBt1 = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            'Scada Read Write PushButtons disable
            Dim Scd_Evnt_Read_PbBt As Boolean
            Dim Scd_Evnt_Write_PbBt As Boolean
            Scd_Evnt_Read_PbBt = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False
            Scd_Evnt_Write_PbBt = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

        Try
            GetAllPageCnfgData()

            ' update check sum
            SetWrRegBufChckSum(True)

            Dim SaveFileDlg As SaveFileDialog
            SaveFileDlg = New SaveFileDialog
            With SaveFileDlg
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr
                FileSaveTime = Now
                ' The default name is "Parameters_", then MBVariable.PrmTypInfo(0) as upper-case
                ' hex padded to at least four digits, then "_ID" and the slave address padded to
                ' three digits, then the save time as ddMMyy_HHmmss. For example, PrmTypInfo(0) =
                ' 4660 and MBSlvAddrVar = 7 give "Parameters_1234_ID007_" followed by the six date
                ' digits, an underscore and the six time digits.
                .FileName = "Parameters_" & MBVariable.PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) + "_" + String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)


                If .ShowDialog = DialogResult.OK Then

                    ' The file is saved from MBVariable.MBWrRegBuf, not from the read buffer. That
                    ' is why the page data is collected into the write path first.
                    WriteFlOk = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)

                    ' When PrmtrsSaveToPrm returns False no message is shown. The chosen folder is
                    ' still remembered below.
                    If WriteFlOk Then
                        ' write to file successfully done
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                    End If

                    ' save last dir info
                    Dim DirInfo As FileInfo
                    DirInfo = New FileInfo(.FileName)
                    CnfgPrmPathStr = DirInfo.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr
                End If
            End With

            ' update check sum
            SetWrRegBufChckSum(False)

        Catch ex As Exception
            ' The checksum state is reset before the error is reported, so a failed save leaves it
            ' the same as a successful one.
            SetWrRegBufChckSum(False)
            ' show error message
            WriteFlOk = False
            ' WriteFlOk was just set to False, so this message box always appears for an
            ' exception.
            If Not WriteFlOk Then
                MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

            ' WriteToDevice Button Available
            Btn_WrToDev.Enabled = WritePbBt

            ' readfromdevice Button Available
            Btn_RdFrmDev.Enabled = ReadPbBt

            ' ReadFromFile Button Available
            Btn_RdFrmFile.Enabled = ReadPbBt1

            ' WriteToFile Button Available
            Btn_WrToFile.Enabled = WritePbBt1

            'Scada Read Write Buttons
            Btn_Scd_Evnt_Read.Enabled = Scd_Evnt_Read_PbBt
            Btn_Scd_Evnt_Write.Enabled = Scd_Evnt_Write_PbBt

            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' This uses the same queue-or-run rule as the read-from-file handler. Here the request is
    ''' queued as RequestType 5 when scan mode is active and connected, and otherwise WriteToFile
    ''' runs immediately.
    ''' </summary>
    Private Sub Btn_WrToFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        If ScanModeActive And MBVariable.ConnectStatus Then
            RequestType = 5
            RequestPending = True
            MBVariable.FastRqstRspns = True
        Else
            WriteToFile()
        End If
    End Sub

#End Region ' WriteToFile

#Region "WriteToDevice"
    ''' <summary>
    ''' Writes the page configuration to the device only after a chain of checks in a fixed order.
    ''' The device must be connected. The parameter type must match the device type. GetDevCommCnfg,
    ''' then GetDevicePassWord, then UnLockDevCnfgWrPassWord must each return 1. Only then is
    ''' Glb_WriteMultiRegister called. A failed check skips every later step, and the pages and
    ''' buttons are restored in all cases.
    ''' </summary>
    Private Sub WriteToDevice()
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim WriteToDevOK As Boolean
        Dim Scd_Evnt_Read_PbBt As Boolean
        Dim Scd_Evnt_Write_PbBt As Boolean

        ' WriteToDevice Button Disable
        Dim WritePbBt As Boolean
        WritePbBt = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        ' ReadFromDevice Button Disable
        Dim ReadPbBt As Boolean
        ReadPbBt = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        ' WriteToFile Button Disable
        Dim WritePbBt1 As Boolean
        WritePbBt1 = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        'ReadFromFile Button Disable
        Dim ReadPbBt1 As Boolean
        ReadPbBt1 = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        'Scada Read Write PushButtons disable
        Scd_Evnt_Read_PbBt = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False
        Scd_Evnt_Write_PbBt = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        ' disable all configuration pages
        AllConfgTbPgEnbDis(False)

        ' Modbus_Return_Value carries the byte result of each step in turn. Throughout this
        ' method, 1 is the value that allows the next step to run.
        Dim Modbus_Return_Value As Byte

        Try

            If MBVariable.ConnectStatus Then

                ' Comparing PrmTypInfo(0) with DevTypInfo(0) blocks a write when the loaded
                ' parameter type differs from the device type. That case shows WriteToDeviceMsg3.
                If MBVariable.PrmTypInfo(0) = MBVariable.DevTypInfo(0) Then
                    Modbus_Return_Value = 0
                    Modbus_Return_Value = GetDevCommCnfg(ConnectType)

                    If (Modbus_Return_Value = 1) Then
                        ' Page data is collected into the write buffer only after the
                        ' communication configuration check passes, and before the password read
                        ' and unlock.
                        GetAllPageCnfgData()


                        ' If GetDevicePassWord returns anything other than 1, the method falls
                        ' through without a message box or status text.
                        Modbus_Return_Value = GetDevicePassWord()

                        If Modbus_Return_Value = 1 Then
                            'Unlock Write Cnfg
                            Modbus_Return_Value = UnLockDevCnfgWrPassWord()

                            ' A failed unlock shows WriteToDeviceMsg1, and nothing is sent to the
                            ' device.
                            If Modbus_Return_Value = 1 Then
                                ' write parameters to device
                                If isGSMOverScada = True Then
                                    ' The Modbus variables are set, the progress bar is started,
                                    ' the multi-register write runs, and then the progress bar is
                                    ' stopped. The status strip shows WriteStarted before the
                                    ' write and WriteDone after it.
                                    MBVariable.SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    Modbus_Return_Value = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict("WriteDone")
                                Else
                                    MBVariable.SetMBVars(128, 64, 30)
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    Modbus_Return_Value = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    TlStrp_ReadState.Text = languageDict("WriteDone")


                                End If
                            Else
                                MsgBox(languageDict("WriteToDeviceMsg1"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                            End If
                        End If
                    Else
                        ' WriteToDeviceMsg2 is shown when GetDevCommCnfg does not return 1, before
                        ' any page data has been collected.
                        MsgBox(languageDict("WriteToDeviceMsg2"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                    End If
                Else
                    MsgBox(languageDict("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                ' When there is no connection, only the status label text changes. No message box
                ' is shown.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception
            ' enable all configuration pages
            AllConfgTbPgEnbDis(True)
            ' WriteToDevOK is only ever set to False, just before it is tested, so every exception
            ' produces the message box.
            WriteToDevOK = False
            If Not WriteToDevOK Then
                MsgBox("WriteToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        ' enable all configuration pages
        AllConfgTbPgEnbDis(True)

        ' WriteToDevice Button Available
        Btn_WrToDev.Enabled = WritePbBt

        ' readfromdevice Button Available
        Btn_RdFrmDev.Enabled = ReadPbBt

        'WriteToFile Button Available
        Btn_WrToFile.Enabled = WritePbBt1

        ' ReadFromFile Button Available
        Btn_RdFrmFile.Enabled = ReadPbBt1

        'Scada Read Write Buttons
        Btn_Scd_Evnt_Read.Enabled = Scd_Evnt_Read_PbBt
        Btn_Scd_Evnt_Write.Enabled = Scd_Evnt_Write_PbBt

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts
    End Sub

    ''' <summary>
    ''' Unlike the file handlers, this always queues RequestType 4, whatever the scan mode or
    ''' connection state. WriteToDevice is never called directly from here.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(sender As Object, e As EventArgs) Handles Btn_WrToDev.Click
        RequestType = 4
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

#End Region


    ''' <summary>
    ''' This always queues RequestType 2, so the device read never runs directly from the click.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub


#End Region ' File & Device

#Region "IO Switch"


#Region "Digital Inputs"
#End Region ' Digital Inputs

#Region "Analog Inputs"
#End Region ' Analog Inputs

#Region "Analog Outputs"
#End Region ' Analog Outputs

#Region "Digital Outputs"
#End Region ' Digital Outputs

#End Region ' IO Switch

#End Region ' IO Control

#End Region ' Button Emulators Events

#Region "Sub Main Tab Control"

#Region "Sub Main Tab Control 1"

    ''' <summary>
    ''' Switching to the SCADA tab is always allowed. The configuration tab is opened with MainTabIx
    ''' only when CnfgModeEnable is already set or CheckPassWord returns True. Otherwise SlctMainTab
    ''' moves the user back to the SCADA tab. Any other tab name falls into the empty Case Else and
    ''' does nothing.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged
        Select Case TbCntrl1_Main.SelectedTab.Name
            Case TbPg_ScadaMain.Name
                SlctMainTab(MainTabEnum.ScadaMainTab)
            Case TbPg_ConfigMain.Name

                If CnfgModeEnable Then
                    SlctMainTab(MainTabIx)
                Else
                    If CheckPassWord() Then
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(MainTabEnum.ScadaMainTab)
                    End If
                End If
            Case Else
        End Select

    End Sub

#End Region ' Sub Main Tab Control 1

#Region "Sub Main Tab Control Scada"


#End Region ' Sub Main Tab Control Scada

#Region "Sub Main Tab Control Config"


    ''' <summary>
    ''' The tab index maps directly to a root node index, so tab i selects TrVw_MainScd.Nodes(i).
    ''' The tree must have at least as many root nodes as the tab control has tabs. A SelectedIndex
    ''' of -1 or one past the last node throws ArgumentOutOfRangeException. Select() then moves
    ''' focus to the tree so the selected node shows as highlighted.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim TbCntrl_AllViewScd_Ix As Integer

        ' Index
        TbCntrl_AllViewScd_Ix = TbCntrl_AllViewScd.SelectedIndex

        ' sync tree view
        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(TbCntrl_AllViewScd_Ix)

        ' select tree view
        TrVw_MainScd.Select()

    End Sub

#Region "Sub Main Tab Control Config Device"

    ''' <summary>
    ''' Tab pages map to the children of root node 0, in order 0 to 6. For example, TbPg_DevCnfgTmr
    ''' selects Nodes(0).Nodes(3). The AllEvntEnb gate means tab changes made while it is False
    ''' leave the tree and focus untouched.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged

        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_DevCnfg.SelectedTab.Name
                Case TbPg_DevCnfgFnct.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(0)
                Case TbPg_DevCnfgScr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(1)
                Case TbPg_DevCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(2)
                Case TbPg_DevCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(3)
                Case TbPg_DevCnfgExc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(4)
                Case TbPg_DevCnfgSchdl.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(5)
                Case TbPg_DevCnfgTime.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(6)
            End Select

            TrVw_MainConfig.Select()
        End If

    End Sub

#End Region ' Sub Main Tab Control Config Device

#Region "Sub Main Tab Control Config Generators"

    ''' <summary>
    ''' The ten generator pages map to children 0 to 9 of root node 1. TbPg_GensetCnfgCircuitBraker,
    ''' for example, selects Nodes(1).Nodes(9). The tree must keep that many children, in that
    ''' order, under root 1.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_GensCnfg.SelectedTab.Name
                Case TbPg_GensCnfgCnt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(0)
                Case TbPg_GensCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(1)
                Case TbPg_GensCnfgDsp.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(2)
                Case TbPg_GensCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(3)
                Case TbPg_GensCnfgVolt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(4)
                Case TbPg_GensCnfgFrq.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(5)
                Case TbPg_GensCnfgCur.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(6)
                Case TbPg_GensCnfgLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(7)
                Case TbPg_GensCnfgMulLoad.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(8)
                Case TbPg_GensetCnfgCircuitBraker.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(9)

            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub
#End Region ' Sub Main Tab Control Config Generators

#Region "Sub Main Tab Control Config Engines"

    ''' <summary>
    ''' The ten engine pages map to children 0 to 9 of root node 2. For example, TbPg_EngineCnfgCan
    ''' selects Nodes(2).Nodes(9).
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged

        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_EngineCnfg.SelectedTab.Name
                Case TbPg_EngineCnfgOpt.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(0)
                Case TbPg_EngineCnfgTmr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(1)
                Case TbPg_EngineCnfgSpd.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(2)
                Case TbPg_EngineCnfgBat.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(3)
                Case TbPg_EngineCnfgChrg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(4)
                Case TbPg_EngineCnfgCrnk.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(5)
                Case TbPg_EngineCnfgFuel.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(6)
                Case TbPg_EngineCnfgCool.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(7)
                Case TbPg_EngineCnfgSrvc.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(8)
                Case TbPg_EngineCnfgCan.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(9)
            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub

#End Region ' Sub Main Tab Control Config Engines

#Region "Sub Main Tab Control Config Send"

    ''' <summary>
    ''' The three sender pages map to children 0 to 2 of root node 3.
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_SndCnfg.SelectedTab.Name
                Case TbPg_Snd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(0)
                Case TbPg_Snd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(1)
                Case TbPg_Snd3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(2)

            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub
#End Region ' Sub Main Tab Control Config Send

#Region "Sub Main Tab Control Config I/Os"

#Region "Sub Main Tab Control Config I/Os Digital Inputs"

    ''' <summary>
    ''' Only one page is mapped here, to Nodes(4).Nodes(0). Any other selected page leaves the tree
    ''' selection as it was but still moves focus to the tree.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_DigINCnfg.SelectedTab.Name
                Case TbPg_DigINStd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(0)
            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub


#End Region ' Sub Main Tab Control Config I/Os Digital Inputs

#Region "Sub Main Tab Control Config I/Os Digital Outputs"
    ''' <summary>
    ''' Only one page is mapped, to Nodes(5).Nodes(0). Any other page leaves the selection
    ''' unchanged.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_DigOUTCnfg.SelectedTab.Name
                Case TbPg_DigOUTStdCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(0)

            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub

#End Region ' Sub Main Tab Control Config I/Os Digital Outputs

#End Region ' Sub Main Tab Control Config I/Os

#Region "Sub Main Tab Control Config Communicatıon"

    ''' <summary>
    ''' The seven communication pages map to children 0 to 6 of root node 6. For example,
    ''' TbPg_ComCnfgRS485 selects Nodes(6).Nodes(4).
    ''' </summary>
    Private Sub TbCntrl_CommCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_CommCnfg.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case TbCntrl_CommCnfg.SelectedTab.Name
                Case TbPg_ComCnfgOpt1.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(0)
                Case TbPg_ComCnfgOpt2.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(1)
                Case TbPg_ComCnfgEmail.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(2)
                Case TbPg_ComCnfgGsm.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(3)
                Case TbPg_ComCnfgRS485.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(4)
                Case TbPg_ComCnfgWifi.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(5)
                Case TbPg_ComCnfgEthr.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(6)
            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub

#End Region ' Sub Main Tab Control Config Communication


#End Region ' Sub Main Tab Control Config

#End Region ' Sub Main Tab Control

#Region "Menu Items Events"

#Region "Tools"
#End Region ' Tools

#Region "Languages"
#End Region ' Languages
#End Region ' Menu Items Events

#Region "Reset Counters"

    ''' <summary>
    ''' Each reset button puts its own counter number in CounterResetIndex and then queues
    ''' RequestType 6. The index must be set before RequestPending so that it is already in place
    ''' when the request is taken up. This button uses index 1.
    ''' </summary>
    Private Sub Btn_Rst_GenRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenRun.Click
        CounterResetIndex = 1
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' This button uses counter index 2 and queues the same reset request.
    ''' </summary>
    Private Sub Btn_Rst_GenCrnk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenCrnk.Click
        CounterResetIndex = 2
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' This button uses counter index 4, so index 3 is never produced by any of these buttons.
    ''' </summary>
    Private Sub Btn_Rst_GenkW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkW.Click
        CounterResetIndex = 4
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' This button uses counter index 5 and queues RequestType 6 with a fast response.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArI.Click
        CounterResetIndex = 5
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' This button uses counter index 6.
    ''' </summary>
    Private Sub Btn_Rst_GenkVArC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_GenkVArC.Click
        CounterResetIndex = 6
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' This button uses counter index 7, and the next button jumps to 9.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv1.Click
        CounterResetIndex = 7
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' This button uses counter index 9.
    ''' </summary>
    Private Sub Btn_Rst_EngSrv2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngSrv2.Click
        CounterResetIndex = 9
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' This button uses counter index 11.
    ''' </summary>
    Private Sub Btn_Rst_EngHrs3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_EngHrs3.Click
        CounterResetIndex = 11
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    ''' <summary>
    ''' Index 13 is used for resetting all counters. Together with the buttons above, the values
    ''' sent are 1, 2, 4, 5, 6, 7, 9, 11 and 13.
    ''' </summary>
    Private Sub Btn_Rst_AllCntrs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Rst_AllCntrs.Click
        CounterResetIndex = 13
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

#End Region ' Reset Counters

#Region "Configuration"
    ''' <summary>
    ''' Combo index 0 to 7 selects the matching wiring diagram from My.Resources. For example, index
    ''' 5 shows CnTyp_3P4WS. An index outside 0 to 7, including -1 when nothing is selected, leaves
    ''' the current picture in place. Changes made while AllEvntEnb is False do not update the
    ''' picture.
    ''' </summary>
    Private Sub CmbBx_Cnfg_Mains_ConTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Mains_ConTyp.SelectedIndexChanged
        If MBVariable.AllEvntEnb Then
            Select Case CmbBx_Cnfg_Mains_ConTyp.SelectedIndex
                Case 0
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2
                Case 1
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L3
                Case 2
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3W
                Case 3
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L2CT
                Case 4
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P3WL1L3CT
                Case 5
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WS
                Case 6
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_3P4WD
                Case 7
                    PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_1P2W
            End Select
        End If

    End Sub
#End Region ' Configuration

End Class
End Namespace
