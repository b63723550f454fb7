' Handles the parameter commands of the configuration tabs: loading a .prm file, reading the
' configuration from the connected device, saving the page values to a .prm file and writing them
' to the device. It also keeps the configuration and SCADA tree views in step with the selected
' tab pages. A load fills MBVariable.MBRdRegBuf, and the SetPage* methods then populate the pages
' from it. A save or device write first collects the pages into MBVariable.MBWrRegBuf through
' GetAllPageCnfgData. Each operation disables the command buttons and the menu item while it runs,
' then restores them, keeping the menu item's state in the shared MBVariable.BtMdTlStrpMnItmSts.
' The read-from-file click under an active connected scan and every write-to-device click only set
' RequestType, RequestPending and MBVariable.FastRqstRspns instead of doing the work themselves.
#Region "Imports"

Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports D9001D.MBVariable
#End Region

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region "Read From File"

    'Read From File
    Private Sub ReadFromFile()

        ' Btn_RdFrmFile's own state is not saved because it is forced back to True at the end. The
        ' other buttons' states go into locals so they can be restored, and the menu item's state
        ' goes into the shared MBVariable field.
        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim Btn_RdFrmDev_Sts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        Dim Btn_WrToDev_Sts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        Dim Btn_WrToFile_Sts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Dim Btn_Scd_Evnt_Read_Sts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        Dim Btn_Scd_Evnt_Write_Sts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim OpnFlDlg As New OpenFileDialog

        With OpnFlDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr

            FileSaveTime = Now

            ' Cancelling the dialog skips the whole load, so the buttons return to exactly their
            ' earlier states and the remembered folder stays unchanged.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                ' PrmtrsLoadToPrm fills MBVariable.MBRdRegBuf from the file. Only a True result
                ' refreshes the pages, so a failed load leaves the pages showing their previous
                ' values.
                If PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) Then

                    ' GetDeviceCnfgAllFrmFile runs ahead of InitCnfgDigIO and the page setters,
                    ' the same order ReadFromDevice uses after GetDeviceCnfgAll.
                    GetDeviceCnfgAllFrmFile()

                    InitCnfgDigIO()

                    SetPageModuleConfig()

                    SetPageGensConfig()

                    SetPageMainsConfig()

                    SetPageEngConfig()

                    SetPageCommConfig()

                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)

                    DeviceIsWriteable = True

                    ' Overwriting the saved locals means both write buttons end up enabled after a
                    ' successful load, whatever their state was before.
                    Btn_WrToDev_Sts = True
                    Btn_WrToFile_Sts = True

                End If

                ' The folder is remembered and stored in My.Settings whenever the user confirmed a
                ' file, even if loading it failed.
                Dim FileInfoObj As New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = FileInfoObj.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr

            End If

        End With

        Btn_RdFrmFile.Enabled = True

        Btn_RdFrmDev.Enabled = Btn_RdFrmDev_Sts
        Btn_WrToDev.Enabled = Btn_WrToDev_Sts
        Btn_WrToFile.Enabled = Btn_WrToFile_Sts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Sts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Sts

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Same steps as ReadFromFile, except that success enables only the write-to-file button.
    ''' Btn_WrToDev returns to the state it had before the load.
    ''' </summary>
    Private Sub ReadFromFileNoScada()

        Btn_RdFrmFile.Enabled = False
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim Btn_RdFrmDev_Sts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        Dim Btn_WrToDev_Sts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        Dim Btn_WrToFile_Sts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Dim Btn_Scd_Evnt_Read_Sts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        Dim Btn_Scd_Evnt_Write_Sts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Dim OpnFlDlg As New OpenFileDialog

        With OpnFlDlg
            .Title = languageDict("ParametersLoadFromFile")
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = CnfgPrmPathStr

            FileSaveTime = Now

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                If PrmtrsLoadToPrm(.FileName, MBVariable.MBRdRegBuf) Then

                    GetDeviceCnfgAllFrmFile()

                    InitCnfgDigIO()

                    SetPageModuleConfig()

                    SetPageGensConfig()

                    SetPageMainsConfig()

                    SetPageEngConfig()

                    SetPageCommConfig()

                    MsgBox(languageDict("ReadOK!"), MsgBoxStyle.Information, MsgBxPrgTitleStr)

                    DeviceIsWriteable = True

                    Btn_WrToFile_Sts = True

                End If

                Dim FileInfoObj As New System.IO.FileInfo(.FileName)
                CnfgPrmPathStr = FileInfoObj.DirectoryName
                My.Settings.CnfgPrmPath = CnfgPrmPathStr

            End If

        End With

        Btn_RdFrmFile.Enabled = True

        Btn_RdFrmDev.Enabled = Btn_RdFrmDev_Sts
        Btn_WrToDev.Enabled = Btn_WrToDev_Sts
        Btn_WrToFile.Enabled = Btn_WrToFile_Sts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Sts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Sts

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' The And operator evaluates both operands. With an active scan and a connection, nothing is
    ''' loaded here; request type 3 is recorded along with the pending and fast-response flags.
    ''' Otherwise the file is loaded at once through ReadFromFileNoScada.
    ''' </summary>
    Private Sub Btn_RdFrmFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click

        If ScanModeActive = True And MBVariable.ConnectStatus = True Then

            RequestType = 3
            RequestPending = True

            MBVariable.FastRqstRspns = True

        Else

            ReadFromFileNoScada()

        End If

    End Sub
#End Region

#Region "Read From Device"

    'Read From Device
    Private Sub ReadFromDevice()

        ' The tab pages are disabled for the whole read. The four main buttons are not saved: at
        ' the end only Btn_RdFrmDev and Btn_RdFrmFile are set back to True, and this method leaves
        ' the two write buttons disabled.
        AllConfgTbPgEnbDis(False)

        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        Btn_WrToFile.Enabled = False
        Btn_RdFrmFile.Enabled = False

        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim Btn_Scd_Evnt_Read_Sts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        Dim Btn_Scd_Evnt_Write_Sts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        Try

            ' GetDeviceCnfgAll reports success through the ReadSequenceSuccesfullyDone flag rather
            ' than a return value, so the pages are refreshed only when that flag is True.
            GetDeviceCnfgAll()

            If ReadSequenceSuccesfullyDone Then

                InitCnfgDigIO()

                SetPageModuleConfig()

                SetPageGensConfig()

                SetPageMainsConfig()

                SetPageEngConfig()

                SetPageCommConfig()

                ' GetDevConStatus runs only after all pages have been refreshed from a successful
                ' read.
                GetDevConStatus()

                DeviceIsWriteable = True

            Else
                TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            End If

        Catch ex As Exception
            ' Exceptions end the read with the failure text in the status strip. Tab pages are
            ' re-enabled here and again after the handler, so they come back either way.
            AllConfgTbPgEnbDis(True)
            TlStrp_ReadState.Text = languageDict("ReadPackageFail")
            ' The condition is the constant False, so this message box never appears and the
            ' exception text is not shown.
            If False Then MsgBox("ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Sts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Sts

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        AllConfgTbPgEnbDis(True)

    End Sub

#End Region

#Region "Write To File"

    'Write To File
    Private Sub WriteToFile()

            ' Unlike ReadFromFile, all six buttons, including Btn_RdFrmFile, are saved and
            ' restored to their earlier states.
            MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
            BtMdTlStrpMnItm.Enabled = False

            Dim Btn_WrToDev_Sts As Boolean = Btn_WrToDev.Enabled
            Btn_WrToDev.Enabled = False

            Dim Btn_RdFrmDev_Sts As Boolean = Btn_RdFrmDev.Enabled
            Btn_RdFrmDev.Enabled = False

            Dim Btn_WrToFile_Sts As Boolean = Btn_WrToFile.Enabled
            Btn_WrToFile.Enabled = False

            Dim Btn_RdFrmFile_Sts As Boolean = Btn_RdFrmFile.Enabled
            Btn_RdFrmFile.Enabled = False

            Dim Btn_Scd_Evnt_Read_Sts As Boolean = Btn_Scd_Evnt_Read.Enabled
            Btn_Scd_Evnt_Read.Enabled = False

            Dim Btn_Scd_Evnt_Write_Sts As Boolean = Btn_Scd_Evnt_Write.Enabled
            Btn_Scd_Evnt_Write.Enabled = False

        ' The checksum is set before the dialog and cleared on both the normal and the exception
        ' path. As a result, the last register of MBWrRegBuf holds it only while the file may be
        ' written. The button restore is repeated in the Catch so that a failure anywhere still
        ' gives the controls back.
        Try

            'Fill MBWrRegBuf
            GetAllPageCnfgData()

            'Calculate MBWrRegBuf(MaxMBRgCnt - 1)
            SetWrRegBufChckSum(True)

            Dim SaveFlDlg As New SaveFileDialog

            With SaveFlDlg
                .Title = languageDict("ParametersSaveToFile")
                .AddExtension = True
                .Filter = "Parameters File (*.prm)|*.prm"
                .FilterIndex = 1
                .RestoreDirectory = True
                .InitialDirectory = CnfgPrmPathStr

                ' FileSaveTime feeds both the date and the time part of the default name, so both
                ' parts come from one instant.
                FileSaveTime = Now

                ' A type value of 200 formats with X4 as 00C8, and slave address 5 formats as 005.
                ' This gives Parameters_00C8_ID005_ followed by six date digits (ddMMyy), an
                ' underscore and six time digits (HHmmss).
                .FileName = "Parameters_" & PrmTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", FileSaveTime, FileSaveTime)

                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then

                    'File Writing
                    Dim WrtResult As Boolean = PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf)

                    ' A False result from PrmtrsSaveToPrm shows no message here, and the folder is
                    ' still remembered.
                    If WrtResult Then
                        MsgBox(languageDict("WriteOK"), MsgBoxStyle.Information, languageDict("ParametersSaveToFile"))
                    End If

                    Dim FileInfoObj As New System.IO.FileInfo(.FileName)

                    CnfgPrmPathStr = FileInfoObj.DirectoryName
                    My.Settings.CnfgPrmPath = CnfgPrmPathStr

                End If

            End With

            'Clear MBWrRegBuf(MaxMBRgCnt - 1)
            SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = Btn_WrToDev_Sts
            Btn_RdFrmDev.Enabled = Btn_RdFrmDev_Sts
            Btn_RdFrmFile.Enabled = Btn_RdFrmFile_Sts
            Btn_WrToFile.Enabled = Btn_WrToFile_Sts
            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Sts
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Sts

            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

        Catch ex As Exception

            SetWrRegBufChckSum(False)

            Btn_WrToDev.Enabled = Btn_WrToDev_Sts
            Btn_RdFrmDev.Enabled = Btn_RdFrmDev_Sts
            Btn_RdFrmFile.Enabled = Btn_RdFrmFile_Sts
            Btn_WrToFile.Enabled = Btn_WrToFile_Sts
            Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Sts
            Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Sts

            BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

            MsgBox("WriteToFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub
#End Region

#Region "Write To Device"

    'Write To Device
    Private Sub WriteToDevice()

        ' Every button state is saved here, and the tab pages are disabled until the end. Both
        ' happen before any checks, so the controls are locked for the whole write attempt.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        BtMdTlStrpMnItm.Enabled = False

        Dim Btn_WrToDev_Sts As Boolean = Btn_WrToDev.Enabled
        Btn_WrToDev.Enabled = False

        Dim Btn_RdFrmDev_Sts As Boolean = Btn_RdFrmDev.Enabled
        Btn_RdFrmDev.Enabled = False

        Dim Btn_WrToFile_Sts As Boolean = Btn_WrToFile.Enabled
        Btn_WrToFile.Enabled = False

        Dim Btn_RdFrmFile_Sts As Boolean = Btn_RdFrmFile.Enabled
        Btn_RdFrmFile.Enabled = False

        Dim Btn_Scd_Evnt_Read_Sts As Boolean = Btn_Scd_Evnt_Read.Enabled
        Btn_Scd_Evnt_Read.Enabled = False

        Dim Btn_Scd_Evnt_Write_Sts As Boolean = Btn_Scd_Evnt_Write.Enabled
        Btn_Scd_Evnt_Write.Enabled = False

        AllConfgTbPgEnbDis(False)

        Try

            ' Each check must pass before the write happens: a connection, a matching device type,
            ' a communication configuration code of 1, a password read of 1 and an unlock of 1.
            ' Most failed levels show their own message.
            If MBVariable.ConnectStatus Then

                ' The type of the loaded parameters in PrmTypInfo(0) must equal the device's type
                ' in DevTypInfo(0); otherwise WriteToDeviceMsg3 is shown.
                If PrmTypInfo(0) = DevTypInfo(0) Then

                    Dim CnfgInfoDevEnCode As Byte = 0

                    ' GetDevCommCnfg returns a byte code. Only 1 continues, and any other value
                    ' ends the attempt with no message because this If has no Else.
                    CnfgInfoDevEnCode = GetDevCommCnfg(ConnectType)

                    If CnfgInfoDevEnCode = 1 Then

                        ' The page values are gathered into MBWrRegBuf only after the device
                        ' configuration check has passed.
                        GetAllPageCnfgData()

                        ' The device password is read first, then the configuration write is
                        ' unlocked. Both must return 1; a failed unlock shows WriteToDeviceMsg1.
                        Dim PwRd As Byte = GetDevicePassWord()

                        If PwRd = 1 Then

                            Dim PwWr As Byte = UnLockDevCnfgWrPassWord()

                            If PwWr = 1 Then

                                ' Both branches of isGSMOverScada currently run identical steps,
                                ' so a change to one usually needs the same change in the other.
                                If isGSMOverScada Then

                                    ' SetMBVars is called with 128, 64 and 30, and the progress
                                    ' bar is shown before Glb_WriteMultiRegister runs and cleared
                                    ' after it. A result of 1 reports WriteDone; any other code is
                                    ' shown as its number.
                                    MBVariable.SetMBVars(CUShort(128), CByte(64), CByte(30))
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    Dim CnfgInfo As Byte = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    If CnfgInfo = 1 Then
                                        TlStrp_ReadState.Text = languageDict("WriteDone")
                                    Else
                                        TlStrp_ReadState.Text = String.Empty
                                        MsgBox("WriteToDevice() : ---> " & CnfgInfo.ToString(), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                                    End If

                                Else

                                    MBVariable.SetMBVars(CUShort(128), CByte(64), CByte(30))
                                    SetPrgrssBrVal(True, 64, 30, 1, 1)
                                    TlStrp_ReadState.Text = languageDict("WriteStarted")
                                    Dim CnfgInfo As Byte = MBVariable.Glb_WriteMultiRegister()
                                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                                    If CnfgInfo = 1 Then
                                        TlStrp_ReadState.Text = languageDict("WriteDone")
                                    Else
                                        TlStrp_ReadState.Text = String.Empty
                                        MsgBox("WriteToDevice() : ---> " & CnfgInfo.ToString(), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                                    End If

                                End If

                            Else
                                MsgBox(languageDict("WriteToDeviceMsg1"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                            End If

                        End If

                    Else
                        MsgBox(languageDict("WriteToDeviceMsg2"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                    End If

                Else
                    MsgBox(languageDict("WriteToDeviceMsg3"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If

            Else
                ' Without a connection, only the data status label is updated and no message box
                ' appears.
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
            End If

        Catch ex As Exception

            ' The tab pages are re-enabled here and again after the Try block, so they come back
            ' on every path.
            AllConfgTbPgEnbDis(True)

            TlStrp_ReadState.Text = String.Empty
            MsgBox("WriteToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

        AllConfgTbPgEnbDis(True)

        Btn_WrToDev.Enabled = Btn_WrToDev_Sts
        Btn_RdFrmDev.Enabled = Btn_RdFrmDev_Sts
        Btn_WrToFile.Enabled = Btn_WrToFile_Sts
        Btn_RdFrmFile.Enabled = Btn_RdFrmFile_Sts
        Btn_Scd_Evnt_Read.Enabled = Btn_Scd_Evnt_Read_Sts
        Btn_Scd_Evnt_Write.Enabled = Btn_Scd_Evnt_Write_Sts

        BtMdTlStrpMnItm.Enabled = MBVariable.BtMdTlStrpMnItmSts

    End Sub

    ''' <summary>
    ''' Request type 4 is queued on every click, whatever the scan mode or connection state.
    ''' WriteToDevice checks the connection itself.
    ''' </summary>
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click

        RequestType = 4
        RequestPending = True

        MBVariable.FastRqstRspns = True

    End Sub

#End Region

#Region " Main TabPage Control"

    ''' <summary>
    ''' Entering the configuration tab requires CnfgModeEnable or a successful CheckPassWord, which
    ''' reopens the page at MainTabIx. A failed password sends the user back to tab 0, and tabs not
    ''' listed here are ignored.
    ''' </summary>
    Private Sub TbCntrl1_Main_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl1_Main.SelectedIndexChanged

        Select Case TbCntrl1_Main.SelectedTab.Name

            Case TbPg_ScadaMain.Name
                SlctMainTab(0)

            Case TbPg_ConfigMain.Name
                If CnfgModeEnable Then
                    SlctMainTab(MainTabIx)
                Else
                    If CheckPassWord() Then
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                End If

        End Select

    End Sub

#End Region

#Region "Scada 2 Page DropDown Menu"

    ''' <summary>
    ''' Tab index i selects root node i of TrVw_MainScd, so the tree needs a root node for every
    ''' tab, or the Nodes lookup throws.
    ''' </summary>
    Private Sub TbCntrl_AllViewScd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_AllViewScd.SelectedIndexChanged
        Dim SelectedPage As Integer = TbCntrl_AllViewScd.SelectedIndex

        TrVw_MainScd.SelectedNode = TrVw_MainScd.Nodes(SelectedPage)

        TrVw_MainScd.Select()
    End Sub

#End Region

#Region "SubConfig Page Control"

    ''' <summary>
    ''' Each sub-configuration tab control maps its pages, in order, to the children of one fixed
    ''' root node of TrVw_MainConfig; device pages sit under root 0. When AllEvntEnb is False, the
    ''' handler does nothing. A page not listed leaves the node unchanged, but the tree still gets
    ''' focus.
    ''' </summary>
    Private Sub TbCntrl_DevCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DevCnfg.SelectedIndexChanged

        If AllEvntEnb Then
            Select Case TbCntrl_DevCnfg.SelectedTab.Name

                Case TbPg_DevCnfgFnct.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(0)

                Case TbPg_DevCnfgScr.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(1)

                Case TbPg_DevCnfgOpt.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(2)

                Case TbPg_DevCnfgTmr.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(3)

                Case TbPg_DevCnfgExc.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(4)

                Case TbPg_DevCnfgSchdl.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(5)

                Case TbPg_DevCnfgRmtBattery.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(6)

                Case TbPg_DevCnfgTime.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(7)

                Case TbPg_DevCnfgDataLog.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(0).Nodes(8)

            End Select

            TrVw_MainConfig.Select()
        End If

    End Sub

    ''' <summary>
    ''' Generator pages map to root node 1, children 0 to 9, so the tree needs ten children under
    ''' that root.
    ''' </summary>
    Private Sub TbCntrl_GensCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_GensCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Select Case TbCntrl_GensCnfg.SelectedTab.Name

                Case TbPg_GensCnfgCnt.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(0)

                Case TbPg_GensCnfgOpt.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(1)

                Case TbPg_GensCnfgDsp.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(2)

                Case TbPg_GensCnfgTmr.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(3)

                Case TbPg_GensCnfgVolt.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(4)

                Case TbPg_GensCnfgFrq.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(5)

                Case TbPg_GensCnfgCur.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(6)

                Case TbPg_GensCnfgLoad.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(7)

                Case TbPg_GensCnfgMulLoad.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(8)

                Case TbPg_GensetCnfgCircuitBraker.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(1).Nodes(9)

            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub

    ''' <summary>
    ''' Mains pages map to root node 2, children 0 to 4.
    ''' </summary>
    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Select Case TbCntrl_MainsCnfg.SelectedTab.Name

                Case TbPg_MainsCnfgCnt.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(0)

                Case TbPg_MainsCnfgTmr.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(1)

                Case TbPg_MainsCnfgVolt.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(2)

                Case TbPg_MainsCnfgFrq.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(3)

                Case TbPg_MainsContactorBlock.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(2).Nodes(4)

            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub

    ''' <summary>
    ''' Engine pages map to root node 3, children 0 to 11.
    ''' </summary>
    Private Sub TbCntrl_EngineCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_EngineCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Select Case TbCntrl_EngineCnfg.SelectedTab.Name

                Case TbPg_EngineCnfgOpt.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(0)

                Case TbPg_EngineCnfgTmr.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(1)

                Case TbPg_EngineCnfgSpd.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(2)

                Case TbPg_EngineCnfgMpu.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(3)

                Case TbPg_EngineCnfgBat.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(4)

                Case TbPg_EngineCnfgChrg.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(5)

                Case TbPg_EngineCnfgCrnk.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(6)

                Case TbPg_EngineCnfgFuel.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(7)

                Case TbPg_EngineCnfgCool.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(8)

                Case TbPg_EngineCnfgFan.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(9)

                Case TbPg_EngineCnfgSrvc.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(10)

                Case TbPg_EngineCnfgCan.Name : TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(3).Nodes(11)

            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub

    ''' <summary>
    ''' Sender pages map to root node 4, children 0 to 2.
    ''' </summary>
    Private Sub TbCntrl_SndCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_SndCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Select Case TbCntrl_SndCnfg.SelectedTab.Name

                Case TbPg_Snd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(0)

                Case TbPg_Snd2Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(1)

                Case TbPg_Snd3Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(4).Nodes(2)

            End Select
            TrVw_MainConfig.Select()
        End If

    End Sub

    ''' <summary>
    ''' The single digital input page maps to root node 5, child 0.
    ''' </summary>
    Private Sub TbCntrl_DigINCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DigINCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Select Case TbCntrl_DigINCnfg.SelectedTab.Name

                Case TbPg_DigINStd1Cnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(5).Nodes(0)

            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

    ''' <summary>
    ''' The single digital output page maps to root node 6, child 0.
    ''' </summary>
    Private Sub TbCntrl_DigOUTCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_DigOUTCnfg.SelectedIndexChanged
        If AllEvntEnb Then
            Select Case TbCntrl_DigOUTCnfg.SelectedTab.Name

                Case TbPg_DigOUTStdCnfg.Name
                    TrVw_MainConfig.SelectedNode = TrVw_MainConfig.Nodes(6).Nodes(0)

            End Select
            TrVw_MainConfig.Select()
        End If
    End Sub

#End Region

End Class
End Namespace
