Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    Private Sub SetDeviceBootMode()

        Dim MsgTxt As String = ""
        Dim BtCnfrm As Boolean

        MsgTxt = languageDict("Msg1") + vbNewLine _
                 + languageDict("Msg2") + vbNewLine _
                 + languageDict("Msg3") + vbNewLine _
                 + languageDict("Msg4") + vbNewLine _
                 + languageDict("Msg5") + vbNewLine

        BtCnfrm = MessageBox.Show(MsgTxt, languageDict("Warning") & "!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK
        If BtCnfrm Then
            MBVariable.SendBootCommand()
            BtCnfrm = MBVariable.UsbBufWrSucces
            If BtCnfrm Then
                TlStrpLbl1_DataSts.Text = languageDict("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict("NotSentBootCmd")
            End If
        End If

    End Sub

    Private Sub RestartDeviceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestartDeviceToolStripMenuItem.Click

        Dim MsgTxt As String
        Dim BtCnfrm As Boolean
        Dim TmrEnabledLocal As Boolean

        TmrEnabledLocal = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        MsgTxt = ""
        MsgTxt = "Device will be restarted."

        BtCnfrm = MsgBox(MsgTxt, vbOKCancel, "Warning!") = vbOK
        If BtCnfrm = True Then
            If (UnLockDevCnfgRdPassWord() = 1) Then
                If SendRestartCommand() = True Then
                    frmMainConnection.UsbClosing()
                    frmMainConnection.TlStrp_Status.Text = "No Connection !"
                    ScanModeActive = False
                    Me.Close()
                Else
                    TlStrpLbl1_DataSts.Text = "Not sent to the re-start command !"
                End If
            Else
                MsgBox("Fail")
                Tmr_Scada.Enabled = TmrEnabledLocal
            End If
        End If
        Tmr_Scada.Enabled = TmrEnabledLocal
    End Sub

    Private Function SendRestartCommand() As Boolean

        Dim ReturnMessageBoolean As Boolean
        Dim ReturnMessageByte As Byte

        ReturnMessageBoolean = True
        ReturnMessageByte = 0

        'CLEAR VARIABLES
        MBVariable.ClrMBVars()
        If ConnectStatus Then
            MBRegisterDataVar = 14536
            MBVariable.SetMBVars(8210, 1, 1)
            ReturnMessageByte = Glb_WriteSingleRegister()
            ReturnMessageBoolean = True
        Else
            ReturnMessageBoolean = False
        End If
        Return ReturnMessageBoolean

    End Function

    Private Sub ResetAlarmsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAlarmsToolStripMenuItem.Click

        Dim MsgTxt As String
        Dim BtCnfrm As Boolean
        Dim TmrEnabledLocal As Boolean

        TmrEnabledLocal = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        MsgTxt = ""
        MsgTxt = "Alarms will be reset."

        BtCnfrm = MsgBox(MsgTxt, vbOKCancel, "Warning!") = vbOK
        If BtCnfrm = True Then
            If (UnLockDevCnfgRdPassWord() = 1) Then
                If ResetAlarmsCommand() Then
                    MsgBox("Ok.")
                End If
            Else
                MsgBox("Fail")
                Tmr_Scada.Enabled = TmrEnabledLocal
            End If
        End If
        Tmr_Scada.Enabled = TmrEnabledLocal

    End Sub

    Private Function ResetAlarmsCommand() As Boolean

        Dim ReturnMessageBoolean As Boolean
        Dim ReturnMessageByte As Byte

        ReturnMessageBoolean = True
        ReturnMessageByte = 0

        'CLEAR VARIABLES
        MBVariable.ClrMBVars()
        If ConnectStatus Then
            MBRegisterDataVar = 64
            MBVariable.SetMBVars(8209, 1, 1)
            ReturnMessageByte = Glb_WriteSingleRegister()
            ReturnMessageBoolean = True
        Else
            ReturnMessageBoolean = False
        End If
        Return ReturnMessageBoolean

    End Function

    Private Function SendBootCommand_411() As Boolean

        Dim RtnMsg As Boolean
        Dim ErrorCode As Byte

        RtnMsg = True
        ErrorCode = 0

        'CLEAR VARIABLES
        ClrMBVars()

        If ConnectStatus = True Then

            MBRegisterDataVar = 1
            SetMBVars(16390, 1, 1)

            ErrorCode = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)

            Try
                If myDeviceDetected = False Then myDeviceDetected = FindTheHid()
                If myDeviceDetected = True Then
                    ExchangeInputAndOutputReports(ErrorCode)
                End If
            Catch ex As Exception
                RtnMsg = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                Throw
            End Try

            If MBUsbPcktDly > 0 Then
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True
                While (Not TimeOutFlag And AllLoopEnable)
                    System.Windows.Forms.Application.DoEvents()
                    System.Threading.Thread.Sleep(2)
                End While
            End If

        Else
            RtnMsg = False
        End If

        Return RtnMsg
    End Function

    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim PrgrsBrMaxVal As Integer
        Dim TtByts As Integer
        Try
            If sts Then
                Select Case ConnectionDataPack.ConnectionType
                    Case ConnectionTypes.SCADA
                        PrgrsBrMaxVal = BlckCnt * Cfc
                    Case ConnectionTypes.SERIAL
                        PrgrsBrMaxVal = BlckCnt * Cfc
                    Case ConnectionTypes.TCPIP
                        PrgrsBrMaxVal = BlckCnt * Cfc
                    Case ConnectionTypes.USB
                        TtByts = RegCnt * BlckCnt
                        If RdWr = 0 Then
                            MBVariable.UsbMaxDataSize = 28
                        Else
                            MBVariable.UsbMaxDataSize = 26
                        End If
                        If TtByts > MBVariable.UsbMaxDataSize Then
                            PrgrsBrMaxVal = CByte(TtByts \ MBVariable.UsbMaxDataSize)
                            PrgrsBrMaxVal = PrgrsBrMaxVal * Cfc
                            If (TtByts Mod MBVariable.UsbMaxDataSize) > 0 Then
                                PrgrsBrMaxVal = CByte((TtByts \ MBVariable.UsbMaxDataSize) + 1) * Cfc
                            End If
                        End If
                End Select
                MBVariable.PrgrsBarCnt = 0
                TlStrpPrgrssBr.Maximum = PrgrsBrMaxVal
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True
            Else
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0
            End If
        Catch ex As Exception
            Dim FN_Msgflg As Boolean = False
            If FN_Msgflg = True Then
                MessageBox.Show("frmGlobalMain_411/SetPrgrssBrVal() ->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        For Each Item As TabControl In MainForm_ConfigurationTabs
            Item.Enabled = state
        Next
    End Sub

    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        Dim TmrEnabledLocal As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        ReadFromDevice()
        Tmr_Scada.Enabled = TmrEnabledLocal
        System.Threading.Thread.Sleep(100)

    End Sub

    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        Dim TmrEnabledLocal As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        WriteToDevice()
        Tmr_Scada.Enabled = TmrEnabledLocal
    End Sub

    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        Select Case state
            Case ReadWriteButtonsState.JustRead
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.JustWrite
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.ReadAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.WriteAvaible
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.AllAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.AllDisable
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
                Btn_WrToDev.Enabled = False
                Btn_WrToFile.Enabled = False
                FindCompSetEnable("Btn_Cntrl_SET_RTC", False, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        End Select

    End Sub

    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect
        'Check for Childs of ROOT (Parent=null)
        Dim ChildTabCntrl As TabControl
        Dim ParentTabCntrl As TabControl

        If TrVw_Configuration.SelectedNode.Parent IsNot Nothing Then
            'Check if it is child selected
            'find Parent
            ChildTabCntrl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            If ChildTabCntrl IsNot Nothing Then
                ChildTabCntrl.SelectTab(CheckIfTabPageSelected(ChildTabCntrl, TrVw_Configuration.SelectedNode.Text))
            End If
        Else
            'its parent child
            ParentTabCntrl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If ParentTabCntrl IsNot Nothing Then
                ParentTabCntrl.SelectTab(0)
            End If
        End If
    End Sub

    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer
        'Check For Selected Child
        Dim ChildSlctd As Integer = 0
        For Each iDataItem As TabPage In tabCnt.TabPages

            If iDataItem.Text = nName Then
                Return ChildSlctd
            Else
                ChildSlctd += 1
            End If
        Next

        Return -1

    End Function

    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control
        Dim ParentCtrl As TabControl
        For Each iDataItem As Control In Me.Pnl_Main.Controls
            ParentCtrl = iDataItem
            If FindTabName_InTableEditor(ParentCtrl.Name) IsNot Nothing Then
                If tName = FindTabName_InTableEditor(ParentCtrl.Name) Then
                    For Each iDataChild As TabControl In Me.Pnl_Main.Controls
                        iDataChild.Visible = False
                    Next
                    ParentCtrl.Visible = True
                    Return ParentCtrl
                End If
            End If
        Next
        Return Nothing

    End Function

    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        For Each iDataItem As DataRow In DT_Tables.Rows
            If iDataItem(0) = tName Then
                FindTabName_InTableEditor = iDataItem(1)
                Exit Function
            End If
        Next
        Return Nothing
    End Function

    Private Sub TrVw_Scada_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect
        Dim TB_Page As TabPage
        'Check for Childs of ROOT (Parent=null)
        If Me.TrVw_Scada.SelectedNode.Parent IsNot Nothing Then
            'Check if it is child selected
            'find Parent
            For Each TB_Page In Me.Tab_Scada.TabPages
                If TrVw_Scada.SelectedNode.Text = TB_Page.Text Then
                    Tab_Scada.SelectedTab = TB_Page
                End If
            Next
        End If

    End Sub

    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged
        If Me.Tab_Scada.TabPages.Item(Me.Tab_Scada.SelectedIndex).Text = "Harmonics" Or Me.Tab_Scada.TabPages.Item(Me.Tab_Scada.SelectedIndex).Text = "Scope" Then
            AddJob(Jobs.ReadScopeAndTHD, 0, True)
        Else
            RemoveJob(Jobs.ReadScopeAndTHD)
        End If

        Btn_ReadEventLogFromDevice.Location = New Point(Btn_ReadEventLogFromDevice.Location.X, (DtGrdVw_Event.Location.Y + DtGrdVw_Event.Height + RqstEvntScd))
        Btn_WriteEventsToFile.Location = New Point(Btn_WriteEventsToFile.Location.X, (DtGrdVw_Event.Location.Y + DtGrdVw_Event.Height + RqstEvntScd))


    End Sub

    Private Sub ConfigurationTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SelectedTab As TabControl

        SelectedTab = CType(sender, TabControl)

    End Sub

    Private Sub InitFormControls()
        LoadDeviceFilesForForms()
        AddTabControls()
        LoadTreeviews()
    End Sub

    Private Sub LoadDeviceFilesForForms()
        Try
            Dim tmpFilNam As String = ""


            If (hwVersion < 5) Then
                tmpFilNam = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) + "\DeviceFiles\D650.xml"
            Else
                tmpFilNam = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) + "\DeviceFiles\D651.xml"
            End If

            DT_Config.ReadXml(tmpFilNam)

            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    Private Sub LoadTreeviews()
        If (DT_Config.Tables("TableEditor")) IsNot Nothing Then
            TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
        End If
    End Sub

    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)
        Dim iDataRow As DataRow
        TrVw_Configuration.Nodes.Clear()
        If dt IsNot Nothing Then

            For Each iDataRow In dt.Rows
                Dim parentNode As New TreeNode
                Dim values As String() = iDataRow.Item(3).ToString.Split(",")
                parentNode.Text = iDataRow(1).ToString
                For i As Integer = 0 To CInt(iDataRow(2) - 1)
                    Dim childNode As New TreeNode
                    childNode.Text = values(i).ToString
                    parentNode.Nodes.Add(childNode)
                Next
                TrVw_Configuration.Nodes.Add(parentNode)
            Next
        End If
    End Sub

    Private Sub AddTabControls()

        Dim parentTab As TabControl
        Dim parentTabPage As TabPage
        Dim addTabPageNames As String()

        Me.Pnl_Main.Controls.Clear()
        Me.ParameterControlsList.Clear()
        Dim iDataRow As DataRow = DT_Tables.NewRow
        For iCounter As Integer = 0 To DT_Tables.Rows.Count - 1

            parentTab = New TabControl
            iDataRow = CType(DT_Tables.Rows(iCounter), DataRow)
            parentTab.Name = iDataRow(0)
            parentTab.Dock = DockStyle.Fill
            parentTab.Visible = False
            addTabPageNames = iDataRow.Item(3).ToString.Split(",")

            For addTabIndex As Integer = 0 To CInt(iDataRow(2) - 1)
                parentTabPage = New TabPage
                parentTabPage.BackColor = Color.White
                parentTabPage.AutoScroll = True
                parentTabPage.Text = addTabPageNames(addTabIndex)
                parentTab.TabPages.Add(parentTabPage)
            Next

            If (iDataRow(2) > 0) Then
                AddExistingGroupBoxesToTabControl(parentTab)
                Pnl_Main.Controls.Add(parentTab)
            End If
        Next

        For Each Cnfg_Tab As TabControl In Pnl_Main.Controls
            Cnfg_Tab.Visible = True
            Exit For
        Next
    End Sub

    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)
        Dim iGroupBoxDataRow As DataRow
        Dim addGroupBox As GroupBox

        For Each iGroupBoxDataRow In DT_GroupBoxes.Rows
            If iGroupBoxDataRow(1) = tbPage.Name.ToString Then
                addGroupBox = New GroupBox()
                addGroupBox.Name = CType(iGroupBoxDataRow(0), String)
                addGroupBox.Text = CType(iGroupBoxDataRow(7), String)
                addGroupBox.Width = CType(iGroupBoxDataRow(5), Integer)
                addGroupBox.Height = CType(iGroupBoxDataRow(6), Integer)
                addGroupBox.Left = CType(iGroupBoxDataRow(3), Integer)
                addGroupBox.Top = CType(iGroupBoxDataRow(4), Integer)
                addGroupBox.BackColor = Color.White
                addGroupBox.Visible = True
                AddExistingParameterControlsToTabControl(addGroupBox)
                tbPage.TabPages(CInt(iGroupBoxDataRow(2))).Controls.Add(addGroupBox)
            End If
        Next
    End Sub

    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)

        For Each iParameterControl As DataRow In DT_ParameterControls.Rows
            If iParameterControl(13) = grpBx.Name.ToString Then

                Select Case iParameterControl(6)
                    Case "ComboControl"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(iParameterControl))
                    Case "ComboControl3"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(iParameterControl))
                    Case "ComboBox"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(iParameterControl))
                    Case "NumericUpDown"
                        AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(iParameterControl))
                    Case "CheckBox"
                        AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(iParameterControl))
                    Case "MaskedControl"
                        AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(iParameterControl))
                    Case "IPSelectControl"
                        AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(iParameterControl))
                    Case "UserScreenSelection"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(iParameterControl))
                    Case "InputController"
                        AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(iParameterControl))
                    Case "Button"
                        AddParameterControlToSelectedTab(grpBx, Create_ButtonControl_FirstTime(iParameterControl))
                    Case "WeeklyList"
                        AddParameterControlToSelectedTab(grpBx, Create_WeeklyListControl_FirstTime(iParameterControl))
                    Case "InputControllerDK45MKII"
                        AddParameterControlToSelectedTab(grpBx, Create_InputControllerDK45MKIIControl_FirstTime(iParameterControl))
                    Case "ButtonSender"
                        AddParameterControlToSelectedTab(grpBx, Create_ButtonSenderControl_FirstTime(iParameterControl))
                    Case "PressureScheduler"
                        AddParameterControlToSelectedTab(grpBx, Create_PressureSchedulerControl_FirstTime(iParameterControl))
                    Case Else
                        Continue For
                End Select
            End If
        Next
    End Sub

    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As Control)
        grpBx.Controls.Add(cntrl)
        ParameterControlsList.Add(cntrl)
    End Sub

    Private Function Create_InputControllerDK45MKIIControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim ctrl As New DK_InputControllerDK45MKII()
        Dim values As String() = tmpRow.Item(18).ToString.Split(",")

        With ctrl
            .Name = tmpRow(7)
            .Left = CInt(tmpRow(14)) + RqstEvntScd
            .Top = CInt(tmpRow(15)) + RqstEvntScd
            .SetInputNo = CType(tmpRow(5), String)
            .InputFunctions = values
            .BackColor = Color.White
        End With

        Return ctrl
    End Function

    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim ctrl As New DK_InputControllerD650()
        Dim values As String() = tmpRow.Item(18).ToString.Split(",")

        With ctrl
            .Name = tmpRow(7)
            .Left = CInt(tmpRow(14)) + RqstEvntScd
            .Top = CInt(tmpRow(15)) + RqstEvntScd
            .SetInputNo = CType(tmpRow(5), String)
            .InputFunctions = values
            .BackColor = Color.White
        End With

        Return ctrl
    End Function
End Class
End Namespace
