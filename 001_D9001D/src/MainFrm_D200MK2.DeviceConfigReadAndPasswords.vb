' Reads a device's identity and configuration over Modbus holding registers and turns the raw
' register words into the form's tables, labels and visibility. FindDevice runs first: it
' identifies the device, sets DeviceType and software-version state, and then rebuilds the page
' for that device. Before configuration can be read, UnLockDevCnfgRdPassWord must write an unlock
' word. GetDeviceCnfg then reads input, output, sender, service-counter and external I/O blocks
' and hands each to a decoder such as GetOUTConfigType or GetSndINConfigType. Every read lands in
' the shared MBRdRegBuf, so each step copies what it needs before the next read overwrites the
' buffer.
Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of sender (analog) channels; each loop over senders runs 0 to SndINNo - 1.
    ''' </summary>
    Public SndINNo As Byte
    ''' <summary>
    ''' Raw digital-input configuration words; GetDeviceCnfg fills indices 0 to 44 from the first
    ''' configuration block.
    ''' </summary>
    Public InCnfgPar() As UInt16
    Public OutCnfgPar() As UInt16
    Public OutCnfgStrTbl() As String
    Public SndCnfgPar() As UInt16
    ''' <summary>
    ''' One row per sender channel: column 0 holds the sender name, and columns 1 to 8 hold the
    ''' decoded option text for each bit field.
    ''' </summary>
    Public SndCnfgStrTbl(,) As String
    Public SndUntStrTbl() As String
    Public SndScndUntStrTbl() As String
    ''' <summary>
    ''' Twenty counter values, each built from two 16-bit registers; slots 0 to 14 come from one
    ''' read and 15 to 19 from a second.
    ''' </summary>
    Public CounterData() As Int64
    ''' <summary>
    ''' One flag per service counter (three in total), set false when both of that counter's
    ''' registers read zero.
    ''' </summary>
    Public CntrsEngSrvVisual() As Boolean
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    Public CalcShdLbl() As Label
    Public CounterShdLbl() As Label

    Public DeviceType As Integer
    ''' <summary>
    ''' Password words read by GetDevicePassWord; index 1 is the word UnLockDevCnfgWrPassWord writes
    ''' back.
    ''' </summary>
    Public DevicePswrdBuf() As UInt16
    ''' <summary>
    ''' Pause in milliseconds after each unlock write, before the next Modbus request.
    ''' </summary>
    Public Const MBPollTimeMin As Integer = 100
    Public isGSMOverScada As Boolean

#Region "Read Device Config"

    ''' <summary>
    ''' Decodes each sender word with the mask, shift and shift-mask tables for field 0 to get the
    ''' sender type. For example, mask &amp;H00F0, shift 4 and shift mask &amp;H000F turn word
    ''' &amp;H0035 into &amp;H0030, then 3, then 3. Type 0 hides the channel; any other type fills
    ''' the name and unit text and decodes fields 1 to 8.
    ''' </summary>
    Public Sub GetSndINConfigType()

        Try
            Dim MaskValue As UInt16
            Dim ChIndex As Byte

            For ChIndex = 0 To (SndINNo - 1)

                MaskValue = SndCnfgPar(ChIndex) And SndCnfgMask(0)
                ' Only the low four bits of the shift entry are used, so the shift is always 0 to
                ' 15.
                MaskValue = MaskValue >> (SndCnfgShft(0) And &HF)
                MaskValue = MaskValue And SndCnfgShftMask(0)

                ' Out-of-range types are clamped to the last name entry; with 7 names, a decoded 9
                ' becomes 6.
                If MaskValue >= SenderNameStr.Length Then MaskValue = SenderNameStr.Length - 1

                If MaskValue > 0 Then
                    HideShwSnd(ChIndex, True)
                    SndCnfgStrTbl(ChIndex, 0) = SenderNameStr(MaskValue).Trim
                    SndUntStrTbl(ChIndex) = SenderUnitStr(MaskValue).Trim
                    SndScndUntStrTbl(ChIndex) = SenderScndUnitStr(MaskValue).Trim

                    For Ix As Byte = 1 To 8

                        MaskValue = SndCnfgPar(ChIndex) And SndCnfgMask(Ix)
                        MaskValue = MaskValue >> (SndCnfgShft(Ix) And &HF)
                        MaskValue = MaskValue And SndCnfgShftMask(Ix)

                        ' Each field value indexes its own string list in SndCnfgStr.
                        SndCnfgStrTbl(ChIndex, Ix) = SndCnfgStr(Ix)(MaskValue)
                    Next

                Else
                    HideShwSnd(ChIndex, False)
                End If
            Next

        Catch ex As Exception
            If False Then MsgBox("GetSndINConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Maps output words 0 to 39 straight to their definition text, with no bit masking. Values
    ''' past the end of DigOUTDefStr are clamped to its last entry.
    ''' </summary>
    Public Sub GetOUTConfigType()

        Try
            Dim MaskValue As UInt16
            Dim ChIndex As Byte
            For ChIndex = 0 To 39
                MaskValue = OutCnfgPar(ChIndex)

                If MaskValue >= DigOUTDefStr.Length Then MaskValue = DigOUTDefStr.Length - 1
                OutCnfgStrTbl(ChIndex) = DigOUTDefStr(MaskValue).Trim
            Next

        Catch ex As Exception
            If False Then MsgBox("GetOUTConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Shows an engine panel only when some sender name contains the localized name for that
    ''' measurement. InStr matches substrings, so a name that only contains the localized text still
    ''' counts.
    ''' </summary>
    Public Sub SetEngnSndLblVisible()

        Dim hasOilPress As Boolean = False
        Dim hasEngTemp As Boolean = False
        Dim hasFuelLvl As Boolean = False
        Dim hasOilTemp As Boolean = False
        Dim hasCanopyTemp As Boolean = False

        For x As Integer = 0 To CByte(SndINNo - 1)
            If InStr((SndCnfgStrTbl(x, 0)), languageDict("OilPressure")) <> 0 Then hasOilPress = True
            If InStr((SndCnfgStrTbl(x, 0)), languageDict("EngineTemperature")) <> 0 Then hasEngTemp = True
            If InStr((SndCnfgStrTbl(x, 0)), languageDict("FuelLevel")) <> 0 Then hasFuelLvl = True
            If InStr((SndCnfgStrTbl(x, 0)), languageDict("OilTemperature")) <> 0 Then hasOilTemp = True
            If InStr((SndCnfgStrTbl(x, 0)), languageDict("CanopyTemperature")) <> 0 Then hasCanopyTemp = True
        Next

        Lbl_Engine_Cap_OilPrs.Visible = hasOilPress
        TblLytPnl_Engine_OilPrs.Visible = hasOilPress

        Lbl_Engine_Cap_EngTemp.Visible = hasEngTemp
        TblLytPnl_Engine_EngTemp.Visible = hasEngTemp

        Lbl_Engine_Cap_FlLvl.Visible = hasFuelLvl
        TblLytPnl_Engine_FLvl.Visible = hasFuelLvl

        Lbl_Engine_Cap_OilTemp.Visible = hasOilTemp
        TblLytPnl_Engine_OilTemp.Visible = hasOilTemp

        Lbl_Engine_Cap_CnpTemp.Visible = hasCanopyTemp
        TblLytPnl_Engine_CnpTemp.Visible = hasCanopyTemp

    End Sub

    ''' <summary>
    ''' Sets the visibility of every control belonging to sender channel 0, 1 or 2, including the
    ''' CalcShdLbl entries 69 to 71. Any other channel index changes nothing.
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

    ''' <summary>
    ''' Returns the device description, or the localized not-found text, and updates the status
    ''' strip with it. After identification it always reloads the background, page layout and data
    ''' bindings, so they also follow a not-found result (DeviceType 0). It returns an empty string
    ''' only if an exception escapes.
    ''' </summary>
    Public Function FindDevice() As String

        Try

            ' With this connection type, a non-zero value in register &HFFFF sets isGSMOverScada
            ' and raises the Modbus timeout to 5000. A failed read leaves both unchanged.
            If My.Settings.ConType_UsrSet = 3 Then
                SetMBVars(&HFFFF, 1, 1)
                If Glb_ReadHoldingRegister() = 1 Then
                    If MBRdRegBuf(0) > 0 Then
                        isGSMOverScada = True
                        MBTimeOutVar = 5000
                    Else
                        isGSMOverScada = False
                    End If
                End If
            End If

            Dim DevStr As String = ""
            ' Reads three words: device ID, hardware version and software version. Only the listed
            ' IDs are accepted.
            SetMBVars(&H2971, 3, 1)
            If Glb_ReadHoldingRegister() = 1 Then
                If (MBRdRegBuf(0) = 55040) Or (MBRdRegBuf(0) = 54528) Or (MBRdRegBuf(0) = 54016) Or (MBRdRegBuf(0) = 54018) Or (MBRdRegBuf(0) = 53762) _
                        Or ((MBRdRegBuf(0) = 54531) Or (MBRdRegBuf(0) = 54532)) _
                        Or (MBRdRegBuf(0) = 54537) _
                        Or (MBRdRegBuf(0) = 54597) _
                        Or (MBRdRegBuf(0) = 54530) Then

                    Try
                        ' Copied out because MBRdRegBuf is overwritten by the next read.
                        DevTypInfo(0) = MBRdRegBuf(0)
                        DevTypInfo(1) = MBRdRegBuf(1)
                        DevTypInfo(2) = MBRdRegBuf(2)

                        SWVersion = MBRdRegBuf(2)

                        If (MBRdRegBuf(0) = 53762) Then
                            DevStr = "Device ID: D200 MK2"
                        Else
                            DevStr = "Device ID: " & MBRdRegBuf(0).ToString("X4")
                        End If

                        DevStr = DevStr & " - HW Ver: " & MBRdRegBuf(1).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                        ' The register's hex digits are read as a decimal number and divided by
                        ' 10: &H0033 gives "33", then 33, then "3.3". Hex digits A to F make CDbl
                        ' throw, and the inner Catch then reports the device as not found.
                        DevStr = DevStr & " - SW Ver: " & (CDbl(Hex(MBRdRegBuf(2))) / 10).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)

                        ' Groups the accepted IDs into device types 1 to 3.
                        If (MBRdRegBuf(0) = 55040) Or (MBRdRegBuf(0) = 54537) Or (MBRdRegBuf(0) = 54530) Then
                            DeviceType = 1
                        ElseIf (MBRdRegBuf(0) = 54528) Or (MBRdRegBuf(0) = 54597) Then
                            DeviceType = 2
                        ElseIf (MBRdRegBuf(0) = 54016) Or (MBRdRegBuf(0) = 54018) Or (MBRdRegBuf(0) = 53762) _
                                Or (MBRdRegBuf(0) = 54531) Or (MBRdRegBuf(0) = 54532) Then
                            DeviceType = 3
                        Else
                            DeviceType = 0
                        End If

                        If MBRdRegBuf(2) > 50 Then
                            TCP_Version_33 = True
                        Else
                            TCP_Version_33 = False
                        End If
                    Catch ex As Exception
                        DevStr = MainControlModule.languageDict("DeviceNotFound")
                        DeviceType = 0
                    End Try
                Else
                    DevStr = MainControlModule.languageDict("DeviceNotFound")
                    DeviceType = 0
                End If
            Else
                DevStr = MainControlModule.languageDict("DeviceNotFound")
                DeviceType = 0
            End If

            TlStrpLbl1_DeviceID.Text = DevStr
            LoadBckgrndPic()
            SetPageForDevice()
            SetRelatedDataBind()
            Return DevStr

        Catch ex As Exception
            If False Then MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Reads one word at &amp;H2977 and writes it back to &amp;H2000, which the code uses as the
    ''' unlock register. It returns 1 only when both the read and the write return 1; a failed read
    ''' skips the write and the pause.
    ''' </summary>
    Public Function UnLockDevCnfgRdPassWord() As Byte

        Try
            Dim RetVal As Byte = 0

            'Unlock the read option
            SetMBVars(&H2977, 1, 1)
            RetVal = Glb_ReadHoldingRegister()
            If RetVal = 1 Then
                MBRegisterDataVar = MBRdRegBuf(0)
                SetMBVars(&H2000, 1, 1)
                RetVal = Glb_WriteSingleRegister()
                Threading.Thread.Sleep(MBPollTimeMin)
            End If

            Return RetVal

        Catch ex As Exception
            If False Then MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Writes the stored password word DevicePswrdBuf(1) to the unlock register. DevicePswrdBuf
    ''' must already have been filled by GetDevicePassWord.
    ''' </summary>
    Public Function UnLockDevCnfgWrPassWord() As Byte

        Try
            Dim RetVal As Byte = 0

            'Unlock the write option
            MBRegisterDataVar = DevicePswrdBuf(1)
            SetMBVars(&H2000, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            Threading.Thread.Sleep(MBPollTimeMin)

            Return RetVal

        Catch ex As Exception
            If False Then MsgBox("UnLockDevCnfgWrPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Unlocks reading first, then copies three words from &amp;H212 into DevicePswrdBuf.
    ''' DevicePswrdBuf keeps its old contents if either step does not return 1.
    ''' </summary>
    Public Function GetDevicePassWord() As Byte

        Try
            Dim RetVal As Byte = 0

            RetVal = UnLockDevCnfgRdPassWord()
            If RetVal = 1 Then
                'Read the password
                SetMBVars(&H212, 3, 1)
                RetVal = Glb_ReadHoldingRegister()
                If RetVal = 1 Then
                    DevicePswrdBuf(0) = MBRdRegBuf(0)
                    DevicePswrdBuf(1) = MBRdRegBuf(1)
                    DevicePswrdBuf(2) = MBRdRegBuf(2)
                End If
            End If

            Return RetVal

        Catch ex As Exception
            If False Then MsgBox(" GetDevicePassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Writes the counter index to &amp;H2004 and collapses the result to 1 (success) or 0.
    ''' </summary>
    Public Function ResetDevCounters(ByVal CntrsIx As UInt16) As Byte

        Try
            Dim RetVal As Byte = 0

            MBRegisterDataVar = CntrsIx
            SetMBVars(&H2004, 1, 1)
            RetVal = Glb_WriteSingleRegister()
            If RetVal = 1 Then
                Return 1
            End If
            Return 0

        Catch ex As Exception
            If False Then MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' Waits DlyCnt steps through Delay100ms when DlyCnt is positive, then reads two counter
    ''' blocks. It returns 1 only if both reads succeed; if the first read fails, its code is
    ''' returned and no labels change. A disabled label shows "-----" in place of the scaled value.
    ''' </summary>
    Public Function RfrshCountersLbl(ByVal DlyCnt As Integer) As Byte

        Try
            If (DlyCnt > 0) Then
                Delay100ms(DlyCnt)
            End If

            Dim RetVal As Byte = 0
            Dim CntIndex As Double = 0
            Dim ScdVAL As Integer
            Dim FstVAL As Integer

            'Read counters
            SetMBVars(RDScdSequnce, 6)
            RetVal = Glb_ReadHoldingRegister()
            If RetVal = 1 Then
                For ScdVAL = 0 To 14

                    ' The odd register is the high word and the even one the low word. Words 5
                    ' (low) and 2 (high) give 2 << 16 + 5 = 131077, which is then divided by
                    ' DivConstCntrVars and formatted with ScdCntrValCalcFormat.
                    CounterData(ScdVAL) = (CLng(MBRdRegBuf(2 * ScdVAL + 1)) << 16) + MBRdRegBuf(2 * ScdVAL)
                    CntIndex = CounterData(ScdVAL) / DivConstCntrVars(ScdVAL)

                    If CounterShdLbl(ScdVAL).Enabled = True Then
                        CounterShdLbl(ScdVAL).Text = String.Format(ScdCntrValCalcFormat(ScdVAL), CntIndex)
                    Else
                        CounterShdLbl(ScdVAL).Text = "-----"
                    End If
                Next
            Else
                Return RetVal
            End If

            'D_200MK3 version
            SetMBVars(RDScdSequnce, 8)
            RetVal = Glb_ReadHoldingRegister()
            If RetVal = 1 Then
                For FstVAL = 0 To 4

                    CounterData(FstVAL + 15) = (CLng(MBRdRegBuf(2 * FstVAL + 1)) << 16) + MBRdRegBuf(2 * FstVAL)
                    CntIndex = CounterData(FstVAL + 15) / DivConstCntrVars(FstVAL + 15)

                    If CounterShdLbl(FstVAL + 15).Enabled = True Then
                        CounterShdLbl(FstVAL + 15).Text = String.Format(ScdCntrValCalcFormat(FstVAL + 15), CntIndex)
                    Else
                        CounterShdLbl(FstVAL + 15).Text = "-----"
                    End If

                Next

                Return 1
            End If

            Return RetVal

        Catch ex As Exception
            If False Then MsgBox(" RfrshCountersLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Nothing is read unless the unlock returns 1. The result then comes only from the final
    ''' external I/O read, so a failure in an earlier block does not show in the return value.
    ''' </summary>
    Public Function GetDeviceCnfg() As Byte

        Try
            Dim ByteRetVal As Byte = 0
            Dim CnfgSeq As Integer(,)

            CnfgSeq = RDCnfgSequnce

            ByteRetVal = UnLockDevCnfgRdPassWord()
            If ByteRetVal = 1 Then
                'Read Digital Input Setings
                SetMBVars(CnfgSeq, 0)
                ByteRetVal = Glb_ReadHoldingRegister()
                If ByteRetVal = 1 Then
                    'Read the settings in the InCnfgPar() array
                    For ChIndex As Integer = 0 To 44
                        InCnfgPar(ChIndex) = MBRdRegBuf(ChIndex)
                    Next

                    GetDigINConfigType() 'Load the DigINCnfgStrTbl array
                    SetDigINLbl(0)    'Set the propriate label for each input channel

                    For ChIndex As Integer = 0 To 44
                        OutCnfgPar(ChIndex) = MBRdRegBuf(ChIndex + 44)
                    Next

                    GetOUTConfigType()
                    SetDigOUTLbl(0)
                End If

                'Read the Sender Settings
                For ChIndex As Integer = 0 To (SndINNo - 1)
                    SetMBVars(CnfgSeq, ChIndex + 1)
                    ByteRetVal = Glb_ReadHoldingRegister()
                    If ByteRetVal = 1 Then
                        SndCnfgPar(ChIndex) = MBRdRegBuf(0)
                    Else
                        Exit For
                    End If
                Next

                If (ByteRetVal = 1) Then
                    GetSndINConfigType()
                    SetAnINLbl()
                End If

                ' Runs even when the sender reads failed, so it uses whatever names the table
                ' already holds.
                SetEngnSndLblVisible()

                'Read the counter service counters
                SetMBVars(CnfgSeq, 10)
                ByteRetVal = Glb_ReadHoldingRegister()
                If ByteRetVal = 1 Then

                    ' Service counters take register pairs 0/1, 3/4 and 6/7. A pair that is all
                    ' zero disables that counter's hour and day labels, which RfrshCountersLbl
                    ' then shows as "-----".
                    If MBRdRegBuf(0) = 0 And MBRdRegBuf(1) = 0 Then
                        CntrsEngSrvVisual(0) = False
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(0) = True
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True
                    End If

                    If MBRdRegBuf(3) = 0 And MBRdRegBuf(4) = 0 Then
                        CntrsEngSrvVisual(1) = False
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(1) = True
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True
                    End If

                    If MBRdRegBuf(6) = 0 And MBRdRegBuf(7) = 0 Then
                        CntrsEngSrvVisual(2) = False
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(2) = True
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = True
                    End If
                    SetClrCntrsRstBtn(True)

                End If

                'Read External I/O Status
                SetMBVars(RDExternalIO, 0)
                ByteRetVal = Glb_ReadHoldingRegister()

            End If
            Return ByteRetVal

        Catch ex As Exception
            If False Then MsgBox("GetDeviceCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

#End Region

End Class
End Namespace
