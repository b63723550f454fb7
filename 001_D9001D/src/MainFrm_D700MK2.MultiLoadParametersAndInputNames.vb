' Reads and writes a device's block of eleven multi-load parameters over Modbus, and resolves
' display names for digital inputs and event records. Reading first unlocks the configuration with
' a password, then reads holding registers into the shared GensetMultiLoadParameters cache, then
' copies selected entries into paired trackbar and numeric controls. Writing fills MBWrRegBuf from
' the numeric controls and from cached entries that have no control, then issues the register
' write. Name lookups check an input's configured function: function 0 uses the user-defined input
' string, and any other function uses the predefined string table.
Namespace D9001D
Partial Public Class MainFrm_D700MK2

    Inherits Form

#Region "Device Multi Load Parameters"

    ''' <summary>
    ''' Returns 1 only when the write reports status 1, and 255 otherwise. Convert.ToUInt16 rounds a
    ''' Decimal control value and throws OverflowException below 0 or above 65535; the Catch turns
    ''' that into 255 before anything is sent.
    ''' </summary>
    Private Function SetDeviceMultiLoadValuesToDevice() As Byte

        Try

            MBVariable.MBWrRegBuf(0) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            MBVariable.MBWrRegBuf(1) = Convert.ToUInt16(NumUpDwn_MultiLoadAdd.Value)
            ' Slots 2 to 6 have no control on this form, so they are filled from the cache of the
            ' last read. That sends back the values the device reported.
            MBVariable.MBWrRegBuf(2) = Convert.ToUInt16(MBVariable.GensetMultiLoadParameters(2))
            MBVariable.MBWrRegBuf(3) = Convert.ToUInt16(MBVariable.GensetMultiLoadParameters(3))
            MBVariable.MBWrRegBuf(4) = Convert.ToUInt16(MBVariable.GensetMultiLoadParameters(4))
            MBVariable.MBWrRegBuf(5) = Convert.ToUInt16(MBVariable.GensetMultiLoadParameters(5))
            MBVariable.MBWrRegBuf(6) = Convert.ToUInt16(MBVariable.GensetMultiLoadParameters(6))
            MBVariable.MBWrRegBuf(7) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            MBVariable.MBWrRegBuf(8) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            MBVariable.MBWrRegBuf(9) = Convert.ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            MBVariable.MBWrRegBuf(10) = Convert.ToUInt16(NumUpDwn_MultiLoadAddWait.Value)

            ' The count 11 matches buffer slots 0 to 10, which are filled above.
            MBVariable.SetMBVars(475, 11, 1)

            Dim state As Int16 = MBVariable.Glb_WriteMultiRegister()

            ' Only status 1 counts as written. 2, 3, 4, 9 and 255 are failures.
            If state = 1 Then : Return 1
            Else : Return 255
            End If

        Catch ex As Exception
            Return 255
        End Try

    End Function

    ''' <summary>
    ''' Returns 1 after a successful unlock and read, and 255 otherwise. The register map comes from
    ''' ModBusRam.RDGensetMultiLoad. The cache is changed only when the read reports status 1.
    ''' </summary>
    Private Function GetDeviceMultiLoadValuesFromDevice() As Byte

        Try
            Dim state As Byte = 0
            Dim WriteAdd(,) As Integer = ModBusRam.RDGensetMultiLoad
            ' If the unlock does not return 1, no read is attempted and the cache and GUI stay
            ' unchanged.
            state = UnLockDevCnfgRdPassWord()
            If state = 1 Then

                MBVariable.SetMBVars(WriteAdd, 0)
                state = MBVariable.Glb_ReadHoldingRegister()

                If state = 1 Then

                    ' All eleven registers are cached, including slots 2 to 6 that the GUI never
                    ' shows, so SetDeviceMultiLoadValuesToDevice can write them back.
                    MBVariable.GensetMultiLoadParameters(0) = MBVariable.MBRdRegBuf(0)
                    MBVariable.GensetMultiLoadParameters(1) = MBVariable.MBRdRegBuf(1)
                    MBVariable.GensetMultiLoadParameters(2) = MBVariable.MBRdRegBuf(2)
                    MBVariable.GensetMultiLoadParameters(3) = MBVariable.MBRdRegBuf(3)
                    MBVariable.GensetMultiLoadParameters(4) = MBVariable.MBRdRegBuf(4)
                    MBVariable.GensetMultiLoadParameters(5) = MBVariable.MBRdRegBuf(5)
                    MBVariable.GensetMultiLoadParameters(6) = MBVariable.MBRdRegBuf(6)
                    MBVariable.GensetMultiLoadParameters(7) = MBVariable.MBRdRegBuf(7)
                    MBVariable.GensetMultiLoadParameters(8) = MBVariable.MBRdRegBuf(8)
                    MBVariable.GensetMultiLoadParameters(9) = MBVariable.MBRdRegBuf(9)
                    MBVariable.GensetMultiLoadParameters(10) = MBVariable.MBRdRegBuf(10)

                    ' A trackbar or NumericUpDown throws ArgumentOutOfRangeException for a value
                    ' outside its Minimum..Maximum. Here that lands in the outer Catch, which
                    ' returns 255 even though the cache was already updated.
                    LoadValuesToGUI_GensetMultiLoadParameters()

                    Return 1

                Else
                    Return 255
                End If

            Else
                Return 255
            End If

        Catch ex As Exception
            Return 255
        End Try

    End Function

    ''' <summary>
    ''' Each displayed parameter is pushed to a trackbar and its matching numeric control. Only
    ''' indices 0, 1 and 7 to 10 are shown, which are the same slots the write reads back from
    ''' controls.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()

        trcBrCntrl_MultiLoadSubstraction.Value = MBVariable.GensetMultiLoadParameters(0)
        NumUpDwn_MultiLoadSubstract.Value = MBVariable.GensetMultiLoadParameters(0)
        trcBrCntrl_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)
        NumUpDwn_MultiLoadAdd.Value = MBVariable.GensetMultiLoadParameters(1)

        trcBrCntrl_MultiLoadSubstractionStart.Value = MBVariable.GensetMultiLoadParameters(7)
        NumUpDwn_MultiLoadSubstractionStart.Value = MBVariable.GensetMultiLoadParameters(7)
        trcBrCntrl_MultiLoadSubstractionWait.Value = MBVariable.GensetMultiLoadParameters(8)
        NumUpDwn_MultiLoadSubstractionWait.Value = MBVariable.GensetMultiLoadParameters(8)

        trcBrCntrl_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)
        NumUpDwn_MultiLoadAddStart.Value = MBVariable.GensetMultiLoadParameters(9)
        trcBrCntrl_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)
        NumUpDwn_MultiLoadAddWait.Value = MBVariable.GensetMultiLoadParameters(10)

    End Sub

#End Region

    ''' <summary>
    ''' Record codes come in blocks of 256 (32 * 8). Codes just above a block base, up to base + 43,
    ''' name one of the 44 digital inputs. Every other code names an alarm from AlarmDefStr, indexed
    ''' by the code Mod 256.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String

        Dim digInputParm As UInt16, InptPrmSttc As INDataPars, tmpFlag As Boolean = False, tmpInput As Integer = 0, tmpStr As String = ""

        ' Example: 260 lies between 256 and 300, so it becomes input 4. Example: 300 fails the
        ' strict < 300 test and becomes alarm 44. Codes exactly 256 or 512 fail the strict > test
        ' and become alarm 0.
        If (tmpRecordCode < 44) Then : tmpFlag = True : tmpInput = tmpRecordCode
        ElseIf ((tmpRecordCode > (32 * 8)) And (tmpRecordCode < ((32 * 8) + 44))) Then
            tmpFlag = True : tmpInput = (tmpRecordCode - (32 * 8))
        ElseIf ((tmpRecordCode > (64 * 8)) And (tmpRecordCode < ((64 * 8) + 44))) Then
            tmpFlag = True : tmpInput = (tmpRecordCode - (64 * 8))
        End If

        If (tmpFlag = True) Then

            ' ParseInputData unpacks the UInt16 input parameter, and its InpFunc field chooses the
            ' naming source below.
            digInputParm = CnfgIOPrm.DigINParam(tmpInput) : InptPrmSttc = ParseInputData(digInputParm)
            ' Function 0 takes the name typed for that input. Any other function takes the
            ' predefined text for that function, trimmed.
            If (InptPrmSttc.InpFunc = 0) Then : tmpStr &= DigitalInputNames(tmpInput)
            Else : tmpStr &= ModBusRam.DigINDefStr(InptPrmSttc.InpFunc).ToString.Trim
            End If

        Else : tmpStr &= ModBusRam.AlarmDefStr(tmpRecordCode Mod (32 * 8)).Trim

        End If

        Return tmpStr

    End Function

    ''' <summary>
    ''' Uses the same naming rule as EventRecordsInputFunctionTest, but takes the input index
    ''' directly. Any exception, such as an index outside the parameter or string arrays, returns
    ''' Nothing rather than an empty string, so callers must allow for Nothing.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String

        Try

            Dim tmpFlag As Boolean = False, tmpInput As Integer = 0, tmpStr As String = ""
            Dim digInputParm As UInt16, InptPrmSttc As INDataPars

            digInputParm = CnfgIOPrm.DigINParam(tmpInputNo) : InptPrmSttc = ParseInputData(digInputParm)
            If (InptPrmSttc.InpFunc = 0) Then : tmpStr &= DigitalInputNames(tmpInputNo)
            Else : tmpStr &= ModBusRam.DigINDefStr(InptPrmSttc.InpFunc).ToString.Trim
            End If

            Return tmpStr

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Maps input indices 0 to 43 onto four configuration structures holding twelve names each.
    ''' Each name is converted with ComFunc.ChrToStr.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String

        Dim tmpStr As String = ""

        Select Case InputNo

            ' Input n is stored in structure (n \ 12) + 1. For example, index 25 falls in
            ' CnfgInStr3Prm as DigIN26Str.
            Case 0 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11 : tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)

            Case 12 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23 : tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)

            Case 24 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35 : tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)

            Case 36 : tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37 : tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38 : tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39 : tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40 : tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41 : tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42 : tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43 : tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)

        End Select

        ' An index outside 0 to 43 matches no Case and returns the empty string.
        Return tmpStr

    End Function

End Class
End Namespace
