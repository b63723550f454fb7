' Talks to the connected device over Modbus register reads and writes: it identifies the device,
' unlocks and reads its configuration and password, resets counters and refreshes counter and
' sensor labels on the main form. Every exchange first picks registers with SetMBVars and then
' runs Glb_ReadHoldingRegister or Glb_WriteSingleRegister. Read results land in the shared
' MBRdRegBuf, and a return of 1 means success. FindDevice sets DeviceType and isGSMOverScada, then
' rebuilds the page. Protected reads of the configuration and password start with
' UnLockDevCnfgRdPassWord, which copies one register into another and waits before the block is
' read. Most methods return a Byte status and turn exceptions into 0, or into an empty string for
' FindDevice, instead of letting them reach callers.
Imports System.Threading.Thread

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form

    ''' <summary>
    ''' Count of sensor entries that GetDeviceCnfg reads into SndCnfgPar and SetEngnSndLblVisible
    ''' scans in SndCnfgStrTbl.
    ''' </summary>
    Public SndINNo As Byte
    ''' <summary>
    ''' Filled by GetDeviceCnfg from buffer positions 0–44 of configuration block 0.
    ''' </summary>
    Public InCnfgPar() As UInt16                    ' input config params 
    ''' <summary>
    ''' Filled by GetDeviceCnfg; GetOUTConfigType maps its first 40 codes to text in OutCnfgStrTbl.
    ''' </summary>
    Public OutCnfgPar() As UInt16                   'output config params
    Public OutCnfgStrTbl() As String
    Public SndCnfgPar() As UInt16
    Public SndCnfgStrTbl(,) As String
    ''' <summary>
    ''' Twenty counter values (indices 0–19) that RfrshCountersLbl rebuilds from pairs of 16-bit
    ''' registers.
    ''' </summary>
    Public CounterData() As Long
    ''' <summary>
    ''' One flag per service counter, set false by GetDeviceCnfg when both of that counter's
    ''' registers read zero.
    ''' </summary>
    Public CntrsEngSrvVisual() As Boolean
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    Public CalcShdLbl() As Label
    Public CounterShdLbl() As Label

    Public DeviceType As Integer
    ''' <summary>
    ''' Three registers read from address 530 by GetDevicePassWord; UnLockDevCnfgWrPassWord writes
    ''' index 1.
    ''' </summary>
    Public DevicePswrdBuf() As UInt16
    ''' <summary>
    ''' Milliseconds to wait after a register write before the next exchange.
    ''' </summary>
    Public Const MBPollTimeMin As Integer = 100
    ''' <summary>
    ''' Set by FindDevice when the probe register at 65535 reads nonzero.
    ''' </summary>
    Public isGSMOverScada As Boolean

#Region "FOR GSM MODEM"


#End Region


#Region "helper sub and function "
    ''' <summary>
    ''' Maps each of the first 40 output codes to display text. A code at or past the end of
    ''' DigOUTDefStr is clamped to the last entry, so with 10 entries a code of 25 shows entry 9. An
    ''' exception stops the loop and leaves the later entries as they were.
    ''' </summary>
    Public Sub GetOUTConfigType()
        Dim tmpVar As UInt16
        Dim idx As Byte
        Dim tmpbool As Boolean
        Try
            For idx = 0 To 39
                tmpVar = OutCnfgPar(idx)
                tmpbool = tmpVar >= DigOUTDefStr.Length
                If tmpbool = True Then
                    tmpVar = DigOUTDefStr.Length - 1
                End If
                OutCnfgStrTbl(idx) = DigOUTDefStr(tmpVar).Trim
            Next idx
        Catch ex As Exception
            tmpbool = False
            If tmpbool Then
                MsgBox("GetOUTConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Shows each engine panel and its caption only if some sensor's first-column text contains the
    ''' matching localized name. Matching is a plain substring test, so any longer text containing
    ''' that name also turns the panel on.
    ''' </summary>
    Public Sub SetEngnSndLblVisible()
        Dim OilTPrsEn As Boolean = False
        Dim EngTEn As Boolean = False
        Dim FuelLvlEn As Boolean = False
        Dim OilTEn As Boolean = False
        Dim CnpTEn As Boolean = False
        Dim idx As Integer
        ' When SndINNo is 0 the limit is -1 and the loop does not run.
        Dim Lmt As Integer = CInt(SndINNo) - 1
        Dim tmpbool As Boolean
        For idx = 0 To Lmt
            tmpbool = InStr(SndCnfgStrTbl(idx, 0), languageDict("OilPressure")) <> 0
            If tmpbool Then
                OilTPrsEn = True
            End If
            tmpbool = InStr(SndCnfgStrTbl(idx, 0), languageDict("EngineTemperature")) <> 0
            If tmpbool Then
                EngTEn = True
            End If
            tmpbool = InStr(SndCnfgStrTbl(idx, 0), languageDict("FuelLevel")) <> 0
            If tmpbool Then
                FuelLvlEn = True
            End If
            tmpbool = InStr(SndCnfgStrTbl(idx, 0), languageDict("OilTemperature")) <> 0
            If tmpbool Then
                OilTEn = True
            End If
            tmpbool = InStr(SndCnfgStrTbl(idx, 0), languageDict("CanopyTemperature")) <> 0
            If tmpbool Then
                CnpTEn = True
            End If
        Next idx
        Lbl_Engine_Cap_OilPrs.Visible = OilTPrsEn
        TblLytPnl_Engine_OilPrs.Visible = OilTPrsEn
        Lbl_Engine_Cap_EngTemp.Visible = EngTEn
        TblLytPnl_Engine_EngTemp.Visible = EngTEn
        Lbl_Engine_Cap_FlLvl.Visible = FuelLvlEn
        TblLytPnl_Engine_FLvl.Visible = FuelLvlEn
        Lbl_Engine_Cap_OilTemp.Visible = OilTEn
        TblLytPnl_Engine_OilTemp.Visible = OilTEn
        Lbl_Engine_Cap_CnpTemp.Visible = CnpTEn
        TblLytPnl_Engine_CnpTemp.Visible = CnpTEn
    End Sub
    ''' <summary>
    ''' Shows or hides the captions and value labels of one of three channels. Channel n pairs with
    ''' calculation label 69+n, so channel 2 uses label 71, and any other index changes nothing.
    ''' </summary>
    Private Sub HideShwSnd(ByVal ChnIx As Byte, ByVal Sts As Boolean)
        Select Case ChnIx
            Case 0
                Lbl_AnIN_No_IN1.Visible = Sts
                Lbl_AnIN_Fnc_IN1.Visible = Sts
                AnINFncShdLbl(0).Visible = Sts
                AnINScndValShdLbl(0).Visible = Sts
                CalcShdLbl(69).Visible = Sts

            Case 1
                Lbl_AnIN_No_IN2.Visible = Sts
                Lbl_AnIN_Fnc_IN2.Visible = Sts
                AnINFncShdLbl(1).Visible = Sts
                AnINScndValShdLbl(1).Visible = Sts
                CalcShdLbl(70).Visible = Sts
            Case 2
                Lbl_AnIN_No_IN3.Visible = Sts
                Lbl_AnIN_Fnc_IN3.Visible = Sts
                AnINFncShdLbl(2).Visible = Sts
                AnINScndValShdLbl(2).Visible = Sts
                CalcShdLbl(71).Visible = Sts
        End Select

    End Sub

    Public Function FindDevice() As String
        Try
            Dim tmpStr As String
            Dim tmpVar As Double
            Dim IsConnected As Boolean
            ' When the connection type setting is 3, a single register at 65535 is probed first. A
            ' nonzero value sets isGSMOverScada and raises MBTimeOutVar to 5000. A failed probe
            ' leaves both as they were.
            If My.Settings.ConType_UsrSet = 3 Then
                SetMBVars(65535, 1, 1)
                If Glb_ReadHoldingRegister() = 1 Then
                    Dim GSMMark As Boolean = MBRdRegBuf(0) > 0
                    If GSMMark = True Then
                        isGSMOverScada = True
                        MBTimeOutVar = 5000
                    Else
                        isGSMOverScada = False
                    End If
                End If
            End If
            tmpStr = ""
            ' Three registers are read in this order: device ID, hardware version and software
            ' version.
            SetMBVars(10609, 3, 1)                     'make reading configuration setting
            IsConnected = Glb_ReadHoldingRegister() = 1   'if read holding success? 
            If (IsConnected) Then
                ' Only these six IDs count as a found device; any other value shows the not-found
                ' text and sets DeviceType to 0.
                IsConnected = MBRdRegBuf(0) = &HD700 Or MBRdRegBuf(0) = &HD500 Or MBRdRegBuf(0) = &HD300 Or MBRdRegBuf(0) = &HD509 Or MBRdRegBuf(0) = &HD100 Or MBRdRegBuf(0) = &HD545
                If (IsConnected) Then
                    Try
                        DevTypInfo(0) = MBRdRegBuf(0)
                        DevTypInfo(1) = MBRdRegBuf(1)
                        DevTypInfo(2) = MBRdRegBuf(2)
                        SWVersion = MBRdRegBuf(2)   'NOTE!!
                        tmpStr = "Device ID: " & MBRdRegBuf(0).ToString("X4")
                        tmpStr = tmpStr & " - HW Ver: " & MBRdRegBuf(1).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                        ' Hex turns the raw software value into hex digits, which are then divided
                        ' by ten as a number, so 0x33 becomes "33" and shows as 3.3. The hardware
                        ' value is shown as it is, so 2 shows as 2.0. Invariant culture keeps the
                        ' decimal point a dot.
                        tmpStr = tmpStr & " - SW Ver: " & (Hex(MBRdRegBuf(2)) / 10).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                        ' DeviceType groups the IDs: D700 or D509 gives 1, D500 or D545 gives 2,
                        ' D300 gives 3 and D100 gives 4.
                        IsConnected = MBRdRegBuf(0) = &HD700 Or MBRdRegBuf(0) = &HD509
                        If (IsConnected) Then
                            DeviceType = 1
                        Else
                            IsConnected = MBRdRegBuf(0) = &HD500 Or MBRdRegBuf(0) = &HD545
                            If (IsConnected) Then
                                DeviceType = 2
                            Else
                                IsConnected = MBRdRegBuf(0) = &HD300
                                If (IsConnected) Then
                                    DeviceType = 3
                                Else
                                    IsConnected = MBRdRegBuf(0) = &HD100
                                    If (IsConnected) Then
                                        DeviceType = 4
                                    Else
                                        DeviceType = 0
                                    End If
                                End If
                            End If
                        End If
                        ' A raw software value above 50 sets TCP_Version_33. For example, 51
                        ' (shown as 3.3) sets it, while 50 (shown as 3.2) clears it.
                        IsConnected = MBRdRegBuf(2) > 50
                        If (IsConnected) Then
                            TCP_Version_33 = True
                        Else
                            TCP_Version_33 = False
                        End If
                    Catch ex As Exception
                        tmpStr = languageDict("DeviceNotFound") '"Device not found, please check your connection settings ..."
                        DeviceType = 0
                    End Try
                Else
                    tmpStr = languageDict("DeviceNotFound") '"Device not found, please check your connection settings ..."
                    DeviceType = 0
                End If
            Else
                tmpStr = languageDict("DeviceNotFound")  '"Device not found, please check your connection settings ..."
                DeviceType = 0
            End If
            ' The label and page refresh run whether or not a device was found, so the page is
            ' also rebuilt for DeviceType 0.
            TlStrpLbl1_DeviceID.Text = tmpStr
            LoadBckgrndPic()
            SetPageForDevice()
            SetRelatedDataBind()
            ' Returns the status text shown in the label. An exception returns an empty string and
            ' skips any refresh steps that come after it.
            FindDevice = tmpStr
        Catch ex As Exception
            Dim IsConnected As Boolean = False
            If (IsConnected) Then
                MsgBox("MainFrm_D100/FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            FindDevice = ""
        End Try
    End Function

    ''' <summary>
    ''' Reads register 10615 and writes that value straight to register 8192, then waits
    ''' MBPollTimeMin. It returns the write status, or the read status when the read fails, and 0 on
    ''' exception. Callers go on to protected reads only when this returns 1.
    ''' </summary>
    Public Function UnLockDevCnfgRdPassWord() As Byte
        Try
            Dim tmpByte As Byte
            tmpByte = 0
            SetMBVars(10615, 1, 1) 'Try to read who is reset
            tmpByte = Glb_ReadHoldingRegister()
            Dim IsConnected = tmpByte = 1
            If (IsConnected) Then
                MBRegisterDataVar = MBRdRegBuf(0)
                SetMBVars(8192, 1, 1)
                tmpByte = Glb_WriteSingleRegister()
                Sleep(MBPollTimeMin)
            End If
            UnLockDevCnfgRdPassWord = tmpByte
        Catch ex As Exception
            Dim IsConnected As Boolean = False
            If IsConnected Then
                MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Writes DevicePswrdBuf(1) to register 8192, so GetDevicePassWord must have filled the buffer
    ''' first. It waits MBPollTimeMin after the write.
    ''' </summary>
    Public Function UnLockDevCnfgWrPassWord() As Byte
        Try
            Dim tmpByte As Byte = 0

            MBRegisterDataVar = DevicePswrdBuf(1)
            SetMBVars(8192, 1, 1)
            tmpByte = Glb_WriteSingleRegister()
            Sleep(MBPollTimeMin)
            UnLockDevCnfgWrPassWord = tmpByte
        Catch ex As Exception
            Dim IsConnected As Boolean = False
            If IsConnected Then
                MsgBox("UnLockDevCnfgWrPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Runs the read unlock, then reads three registers at 530 into DevicePswrdBuf. The buffer
    ''' stays untouched if either step fails, and the status returned is that of the step that
    ''' stopped.
    ''' </summary>
    Public Function GetDevicePassWord() As Byte
        Dim tmpByte As Byte 'Indicates if read/write is success or not 
        Try
            tmpByte = 0
            tmpByte = UnLockDevCnfgRdPassWord()
            If (tmpByte = 1) Then
                SetMBVars(530, 3, 1)              'Set password write variables.
                tmpByte = Glb_ReadHoldingRegister()
                If (tmpByte = 1) Then
                    DevicePswrdBuf(0) = MBRdRegBuf(0)
                    DevicePswrdBuf(1) = MBRdRegBuf(1)
                    DevicePswrdBuf(2) = MBRdRegBuf(2)
                End If
            End If
            GetDevicePassWord = tmpByte
        Catch ex As Exception
            Dim IsConnected As Boolean = False
            If IsConnected Then
                MsgBox("MainFrm_D100/GetDevicePassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes CntrsIx unchanged to register 8196 and returns 1 only if the write reports success,
    ''' otherwise 0.
    ''' </summary>
    Public Function ResetDevCounters(ByVal CntrsIx As UInt16) As Byte
        Try
            Dim tmpByte As Byte = 0
            Dim Succes As Boolean

            MBRegisterDataVar = CntrsIx
            SetMBVars(8196, 1, 1)
            tmpByte = Glb_WriteSingleRegister()
            Succes = tmpByte = 1
            If (Succes) Then
                Return 1
            End If
            Return 0
        Catch ex As Exception
            Dim Succes = False
            If (Succes) Then
                MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    Public Function RfrshCountersLbl(ByVal DlyCnt As Integer) As Byte
        Try
            Dim tmpbyte As Byte
            Dim tmpVar As Double
            Dim GeneralCntr As Integer
            ' Zero or a negative DlyCnt skips the Delay100ms wait before reading.
            If (DlyCnt > 0) Then
                Delay100ms(DlyCnt)
            End If
            tmpbyte = 0
            tmpVar = 0
            ' The first block supplies counters 0–14 from 30 registers.
            SetMBVars(RDScdSequnce_D100, 6)
            tmpbyte = Glb_ReadHoldingRegister()
            If (tmpbyte = 1) Then
                For GeneralCntr = 0 To 14
                    ' Each counter is two 16-bit registers, low word first. A low word of 5 and a
                    ' high word of 2 give 2*65536+5 = 131077, which is then divided by its own
                    ' scale in DivConstCntrVars and formatted with its own pattern.
                    CounterData(GeneralCntr) = (CType(MBRdRegBuf((2 * GeneralCntr) + 1), Long) * 65536) + CType(MBRdRegBuf(2 * GeneralCntr), Long)
                    tmpVar = CType(CounterData(GeneralCntr), Double) / DivConstCntrVars(GeneralCntr)
                    ' A disabled label shows dashes, but the counter value is still stored in
                    ' CounterData.
                    If (CounterShdLbl(GeneralCntr).Enabled) Then
                        CounterShdLbl(GeneralCntr).Text = String.Format(ScdCntrValCalcFormat(GeneralCntr), tmpVar)
                    Else
                        CounterShdLbl(GeneralCntr).Text = "-----"
                    End If
                Next
            Else
                ' A failed first read returns its status at once, and the second block is not
                ' read.
                RfrshCountersLbl = tmpbyte
                Exit Function
            End If
            ' The second block supplies counters 15–19 from buffer positions 0–9. The method
            ' returns 1 only when both reads succeed.
            SetMBVars(RDScdSequnce_D100, 8)
            tmpbyte = Glb_ReadHoldingRegister()
            If (tmpbyte = 1) Then
                For GeneralCntr = 0 To 4
                    CounterData(GeneralCntr + 15) = (CType(MBRdRegBuf((2 * GeneralCntr) + 1), Long) * 65536) + CType(MBRdRegBuf(2 * GeneralCntr), Long)
                    tmpVar = CType(CounterData(GeneralCntr + 15), Double) / DivConstCntrVars(GeneralCntr + 15)
                    If (CounterShdLbl(GeneralCntr + 15).Enabled) Then
                        CounterShdLbl(GeneralCntr + 15).Text = String.Format(ScdCntrValCalcFormat(GeneralCntr + 15), tmpVar)
                    Else
                        CounterShdLbl(GeneralCntr + 15).Text = "-----"
                    End If
                Next
                Return 1
            End If
            RfrshCountersLbl = tmpbyte
        Catch ex As Exception
            Dim Succes = False
            If (Succes) Then
                MsgBox(" RfrshCountersLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Needs the read unlock to return 1; otherwise nothing is read and the unlock status is
    ''' returned.
    ''' </summary>
    Public Function GetDeviceCnfg() As Byte
        Try
            Dim tmpByte As Byte 'Indicates if read/write is success or not 
            Dim DevParArr(,) As Integer
            Dim CntSnd As Integer
            tmpByte = 0
            DevParArr = RDCnfgSequnce
            tmpByte = UnLockDevCnfgRdPassWord()
            If (tmpByte = 1) Then
                SetMBVars(DevParArr, 0)
                tmpByte = Glb_ReadHoldingRegister()
                If (tmpByte = 1) Then
                    ' Block 0 supplies input codes from buffer positions 0–44 and output codes
                    ' from positions 44–88. Both sets are then mapped to text and their labels
                    ' redrawn at page 0.
                    For i As Integer = 0 To 44
                        InCnfgPar(i) = MBRdRegBuf(i)
                    Next
                    GetDigINConfigType()
                    SetDigINLbl(0)
                    For i As Integer = 0 To 44
                        OutCnfgPar(i) = MBRdRegBuf(i + 44)
                    Next
                    GetOUTConfigType()
                    SetDigOUTLbl(0)

                End If
                ' Makes one read per sensor, from sequence rows 1 to SndINNo. The first failure
                ' jumps to LabelA, which leaves later SndCnfgPar entries as they were and skips
                ' the text mapping. Panel visibility is recomputed either way.
                For CntSnd = 0 To ((SndINNo - 1))
                    SetMBVars(DevParArr, CntSnd + 1)
                    tmpByte = Glb_ReadHoldingRegister()
                    If (tmpByte = 1) Then
                        SndCnfgPar(CntSnd) = MBRdRegBuf(0)
                    Else
                        GoTo LabelA
                    End If
                Next
LabelA:
                If (tmpByte = 1) Then
                    GetSndINConfigType()
                    SetAnINLbl()
                End If
                SetEngnSndLblVisible()

                ' Row 10 holds three service counter settings at register pairs 0/1, 3/4 and 6/7.
                ' A pair that reads all zero disables that counter's hour and day labels and
                ' clears its flag in CntrsEngSrvVisual.
                SetMBVars(DevParArr, 10)
                tmpByte = Glb_ReadHoldingRegister()
                If (tmpByte = 1) Then

                    If (MBRdRegBuf(0) = 0 And MBRdRegBuf(1) = 0) Then
                        CntrsEngSrvVisual(0) = False
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(0) = True
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True
                    End If
                    If (MBRdRegBuf(3) = 0 And MBRdRegBuf(4) = 0) Then
                        CntrsEngSrvVisual(1) = False
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(1) = True
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True
                    End If
                    If (MBRdRegBuf(6) = 0 And MBRdRegBuf(7) = 0) Then
                        CntrsEngSrvVisual(2) = False
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(2) = True
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = True
                    End If
                    ' Runs only when row 10 was read successfully.
                    SetClrCntrsRstBtn(True)
                End If
                ' The external I/O read comes last, so once the unlock has succeeded the returned
                ' status reflects this read alone.
                SetMBVars(RDExternalIO, 0)
                tmpByte = Glb_ReadHoldingRegister()

            End If
            GetDeviceCnfg = tmpByte

        Catch ex As Exception
            Dim IsConnected As Boolean = False
            If IsConnected Then
                MsgBox("GetDeviceCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0

        End Try
    End Function
#End Region


End Class


End Namespace
