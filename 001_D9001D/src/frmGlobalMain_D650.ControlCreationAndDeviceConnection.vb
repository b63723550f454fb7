Imports System.ComponentModel
Imports System.Threading
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.String
Imports DK_MultiControls
Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    '________________ Variable Declaration___________

#Region "UserDefinedFunctions"
    '_______________________User Defined Function___________________________

    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim Create_MultiSelectionControl As New DK_MultiControls.DK_ScreenSelection
        Dim tmpstrngarr() As String
        Dim tmpstrng As String = tmpRow(18).ToString
        tmpstrngarr = tmpstrng.Split(",")

        With Create_MultiSelectionControl
            .Name = tmpRow(7)
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd
            .ScreenVariables = tmpstrngarr
            .BackColor = Color.White
            Dim tmpuint32() As UInt32 = {3892314111UI, 4294967229UI, UInt32.MaxValue, _
                                        0UI, 384UI, 64UI}
            .SetStringsMask = tmpuint32
        End With
        Return Create_MultiSelectionControl
    End Function


    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim Create_CmbBxCtrl As New DK_MultiControls.DK_ComboControl3

        With Create_CmbBxCtrl
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            .ParameterName = tmpRow(4)
            .FirstLowLimit = CUInt(tmpRow(8))

            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                If CInt(tmpRow(11)) = 50 Or CInt(tmpRow(11)) = 500 Then
                    .LowLimit = 0L - CLng(tmpRow(9))
                Else
                    .LowLimit = CLng(tmpRow(8)) - 65535L
                End If
            End If
            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(RqstEvntScd)
            .DivideRatio = CInt(CDbl(tmpRow(11)))

            .IncrementValue = CInt(tmpRow(12))
            .BackColor = Color.White
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd

            .UpdateAll()
        End With
        Return Create_CmbBxCtrl
    End Function


    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim Create_NmUpDwnCtrl As New DK_MultiControls.DK_NumericUpDown

        With Create_NmUpDwnCtrl
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            .ParameterName = tmpRow(4)
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                .LowLimit = CLng(tmpRow(8)) - 65535L
            End If
            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(RqstEvntScd)
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            .IncrementValue = CInt(tmpRow(12))
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd
            .BackColor = Color.White
            .UpdateControl()

        End With
        Return Create_NmUpDwnCtrl
    End Function

    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim Create_ComboBxCtrl As New DK_MultiControls.DK_ComboBox
        Dim tmpstrngarr() As String
        Dim tmpstrng As String = tmpRow(18).ToString
        tmpstrngarr = tmpstrng.Split(",")

        With Create_ComboBxCtrl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .UpdateList = tmpstrngarr
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return Create_ComboBxCtrl
    End Function

    Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim Create_ChckBxCtrl As New DK_MultiControls.DK_CheckBox
        With Create_ChckBxCtrl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return Create_ChckBxCtrl
    End Function

    Private Function Create_ButtonControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim Create_ButtonCtrl As New Button
        With Create_ButtonCtrl
            .Name = tmpRow(7)
            .Text = tmpRow(4)
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd
            .AutoSize = True
            .Enabled = False
        End With
        AddHandler Create_ButtonCtrl.Click, AddressOf BtnGenFunctionality
        Return Create_ButtonCtrl
    End Function

    Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim Create_MaskedCtrl As New DK_MultiControls.DK_MaskedBoxControl
        With Create_MaskedCtrl
            If tmpRow(7) = "MK_Cntrl_UniqueID" Then
                Create_MaskedCtrl.TextReadOnly = True
            End If
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd
            .ChangeMask = tmpRow(18)
            .BackColor = Color.White
            .UpdateControl()
        End With
        Return Create_MaskedCtrl
    End Function

    Private Function Create_WeeklyListControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim Create_WeeklyListCtrl As New DK_MultiControls.WeeklyList
        With Create_WeeklyListCtrl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd
            .BackColor = Color.White

        End With
        Return Create_WeeklyListCtrl
    End Function


    Private Function Create_ButtonSenderControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim Create_DK_SenderD650Ctrl As New DK_MultiControls.DK_SenderD650
        With Create_DK_SenderD650Ctrl
            .Name = tmpRow(7)
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd
            .BackColor = Color.White
            DataBndAnIN(Create_DK_SenderD650Ctrl)
            AddHandler Create_DK_SenderD650Ctrl.CmbBx_SndTyp_Snd.SelectedIndexChanged, AddressOf DK_SenderD650_CmbBx_Snd_SndTyp_SelectedIndexChanged
            AddHandler Create_DK_SenderD650Ctrl.CmbBx_InpTyp_Snd.SelectedIndexChanged, AddressOf DK_SenderD650_CmbBx_Snd_InpTyp_SelectedIndexChanged
            AddHandler Create_DK_SenderD650Ctrl.NumUpDwn_LowAlrm_Snd.ValueChanged, AddressOf DK_SenderD650_NumUpDwn_Snd_ValueChanged
            AddHandler Create_DK_SenderD650Ctrl.NumUpDwn_LowWarn_Snd.ValueChanged, AddressOf DK_SenderD650_NumUpDwn_Snd_ValueChanged
            AddHandler Create_DK_SenderD650Ctrl.NumUpDwn_HighWarn_Snd.ValueChanged, AddressOf DK_SenderD650_NumUpDwn_Snd_ValueChanged
            AddHandler Create_DK_SenderD650Ctrl.NumUpDwn_HighAlrm_Snd.ValueChanged, AddressOf DK_SenderD650_NumUpDwn_Snd_ValueChanged


            AddHandler Create_DK_SenderD650Ctrl.TrckBr_LowAlrm_Snd.Scroll, AddressOf DK_SenderD650_TrckBr_Snd_Scroll
            AddHandler Create_DK_SenderD650Ctrl.TrckBr_LowWarn_Snd.Scroll, AddressOf DK_SenderD650_TrckBr_Snd_Scroll
            AddHandler Create_DK_SenderD650Ctrl.TrckBr_HighWarn_Snd.Scroll, AddressOf DK_SenderD650_TrckBr_Snd_Scroll
            AddHandler Create_DK_SenderD650Ctrl.TrckBr_HighAlrm_Snd.Scroll, AddressOf DK_SenderD650_TrckBr_Snd_Scroll

            AddHandler Create_DK_SenderD650Ctrl.Btn_GrphEdit_Snd.Click, AddressOf DK_SenderD650_Btn_Snd_GrphEdit_Click

        End With
        Return Create_DK_SenderD650Ctrl
    End Function

    Private Function Create_PressureSchedulerControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim Create_DK_PressureSchedulerCtrlA1 As New DK_MultiControls.DK_SchedulerDK45MKII
        With Create_DK_PressureSchedulerCtrlA1
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd
            .BackColor = Color.White
        End With
        Return Create_DK_PressureSchedulerCtrlA1
    End Function

    Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim Create_IPSelectControl As New DK_MultiControls.DK_IPSelectControl
        With Create_IPSelectControl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = tmpRow(14) + RqstEvntScd
            .Top = tmpRow(15) + RqstEvntScd
            .IPasString = CStr(tmpRow(18))
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return Create_IPSelectControl
    End Function

#End Region


    Public Function UnLockDevCnfgRdPassWord() As Byte
        Try
            UnLockDevCnfgRdPassWord = 0
            SetMBVars(10615, 1, 1)
            UnLockDevCnfgRdPassWord = Glb_ReadHoldingRegister()
            If UnLockDevCnfgRdPassWord = 1 Then
                MBRegisterDataVar = MBRdRegBuf(0)
                SetMBVars(8192, 1, 1)
                UnLockDevCnfgRdPassWord = Glb_WriteSingleRegister()
                Thread.Sleep(100)
            End If
            Return UnLockDevCnfgRdPassWord
        Catch ex As Exception
            If False Then
                MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    Public Function FindDevice() As String
        Try
            FindDevice = ""
            SetMBVars(10609, 3, 1)
            If Glb_ReadHoldingRegister() = 1 Then
                Try
                    DevTypInfo(0) = MBRdRegBuf(0)
                    DevTypInfo(1) = MBRdRegBuf(1)
                    DevTypInfo(2) = MBRdRegBuf(2)
                    If DevTypInfo(0) = 54864 Then
                        FindDevice = "Device ID: D650"
                    Else
                        FindDevice = "Device ID: " & MBRdRegBuf(0).ToString("X4")
                    End If
                    FindDevice &= " - HW Ver: " & MBRdRegBuf(1).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                    hwVersion = MBRdRegBuf(1)

                    Dim swversion As Double = MBRdRegBuf(2).ToString("X")
                    swversion /= 10.0#
                    FindDevice &= " - SW Ver: " & swversion.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    FindDevice = "Device Not Found"
                End Try
            Else
                FindDevice = "Device Not Found"
            End If
            TlStrpLbl1_DeviceID.Text = FindDevice
            Return FindDevice
        Catch ex As Exception
            If False Then
                MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function

    Public Sub Remote_Connect()
        Select Case ConnectionDataPack.ConnectionType
            Case Is = ConnectionTypes.TCPIP
                Remote_TCP_Connect()
            Case Is = ConnectionTypes.USB
                Remote_USB_Connect()
            Case Is = ConnectionTypes.SCADA
                Remote_SCADA_Connect()
            Case Is = ConnectionTypes.SERIAL
                Remote_Serial_Connect()
        End Select
        If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If

        End If
    End Sub

    Private Sub Remote_TCP_Connect()
        If ConnectStatus Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim tmpDevterPresent As String = FindDevice()
            If InStr(tmpDevterPresent, "D411") <> 0 Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub Remote_SCADA_Connect()
        If ConnectStatus Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim tmpDevterPresent As String = FindDevice()
            If InStr(tmpDevterPresent, "D411") <> 0 Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)

            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub Remote_USB_Connect()
        If ConnectStatus Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim tmpDevterPresent As String = FindDevice()
            If InStr(tmpDevterPresent, "D650") <> 0 Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
        BtMdTlStrpMnItm.Enabled = True

    End Sub

    Private Sub Remote_Serial_Connect()
        RequestPending = False
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If ConnectStatus Then
            Dim tmpDevterPresent As String = FindDevice()
            If InStr(tmpDevterPresent, "D411") <> 0 Then
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_ReadEventLogFromDevice.Enabled = True
        If DeviceIsWriteable Then
            Btn_WrToDev.Enabled = True
            FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        End If
    End Sub

    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        FindCompSetEnable("Btn_Cntrl_SET_RTC", False, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        BtMdTlStrpMnItm.Enabled = False
        SimButEnb = False
        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)
    End Sub


    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub


    Private Sub ReadFromDevice()
        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        If UnLockDevCnfgRdPassWord() = 1 Then

            Call Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(0, 64, 34)
            SetPrgrssBrVal(True, 64, 34, 1, 0)
            TlStrp_ReadState.Text = "Read Started"
            ReadSequenceSuccesfullyDone = False
            If Glb_ReadHoldingRegister() = 1 Then
                TlStrp_ReadState.Text = "Read Successfull"
                If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
                ConvertParametersToByte()
                UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Read)
                ParameterRead = True
            Else
                TlStrp_ReadState.Text = "Read Fail"
                If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If

        End If
        Main_TabLeft.Enabled = True
        If ParameterRead Then
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
        Else
            Set_ReadWriteButtons(ReadWriteButtonsState.ReadAvaible)
        End If
    End Sub

    Private Sub WriteToDevice()
        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Write)
        ConvertParametersToInt()
        'resetChecksum for device write - Precausion
        resetCheckSumValues(blockIndices, MBWrRegBuf)
        SetMBVars(0, 64, 34)
        SetPrgrssBrVal(True, 64, 34, 1, 0)
        TlStrp_ReadState.Text = "Write Started"
        ReadSequenceSuccesfullyDone = False

        If Glb_WriteMultiRegister() = 1 Then
            TlStrp_ReadState.Text = "Write Successfull"
            If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
        Else
            TlStrp_ReadState.Text = "Write Fail"
            If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
        End If

        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

    End Sub


    Private Sub resetCheckSumValues(ByVal indices() As Integer, ByRef data() As UInt16)
        For Each index As Integer In indices
            If (index + 1 >= 0 AndAlso index + 1 < data.Length) Then
                data(index + 1) = 0
            End If
        Next
    End Sub
End Class
End Namespace
