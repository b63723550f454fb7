' Reads the genset multi-load settings from the device and shows them on the form, and builds
' display names for input-related event records and input alarms. The read path must first pass
' the configuration read unlock. It then sets up and performs a holding-register read, copies
' eleven values from MBRdRegBuf into GensetMultiLoadParameters, and pushes part of that array to
' the paired track bars and numeric up-downs. The naming path turns an event code or input index
' into a digital input number and parses that input's CnfgIOPrm parameter. It returns the
' user-configured name when the parsed function is 0, and the default function text otherwise.
Imports System.Math
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Config Classes"
#End Region

#Region " Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Returns 1 on success and 255 on any failure: a rejected unlock, a failed register read, or
    ''' an exception. The register read is attempted only after UnLockDevCnfgRdPassWord returns 1,
    ''' so the unlock must come first.
    ''' </summary>
    Private Function GetDeviceMultiLoadValuesFromDevice() As Byte
        Dim tmpArr(,) As Integer

        Try
            Dim tmpRdCmdResp As Byte = 0
            tmpArr = RDGensetMultiLoad
            tmpRdCmdResp = UnLockDevCnfgRdPassWord()
            If tmpRdCmdResp = 1 Then
                SetMBVars(tmpArr, 0)
                tmpRdCmdResp = Glb_ReadHoldingRegister()

                If tmpRdCmdResp = 1 Then
                    ' The copy happens only after a successful read, so GensetMultiLoadParameters
                    ' keeps its previous contents when either the unlock or the read fails.
                    GensetMultiLoadParameters(0) = MBRdRegBuf(0)
                    GensetMultiLoadParameters(1) = MBRdRegBuf(1)
                    GensetMultiLoadParameters(2) = MBRdRegBuf(2)
                    GensetMultiLoadParameters(3) = MBRdRegBuf(3)
                    GensetMultiLoadParameters(4) = MBRdRegBuf(4)
                    GensetMultiLoadParameters(5) = MBRdRegBuf(5)
                    GensetMultiLoadParameters(6) = MBRdRegBuf(6)
                    GensetMultiLoadParameters(7) = MBRdRegBuf(7)
                    GensetMultiLoadParameters(8) = MBRdRegBuf(8)
                    GensetMultiLoadParameters(9) = MBRdRegBuf(9)
                    GensetMultiLoadParameters(10) = MBRdRegBuf(10)

                    ' The GUI is refreshed only after all eleven values are stored. An exception
                    ' thrown while filling the controls is caught below, so the function returns
                    ' 255 even though the array has already been updated.
                    LoadValuesToGUI_GensetMultiLoadParameters()

                    Return 1
                Else
                    Return 255
                End If
            Else
                Return 255
            End If
        Catch ex As Exception
            ' A message box appears only when StopErrMsg is True. In both cases the caller
            ' receives 255.
            If StopErrMsg Then
                MsgBox("GetDeviceMultiLoadValuesFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 255
        End Try
    End Function

    ''' <summary>
    ''' Each track bar and its numeric up-down get the same array element. Only elements 0, 1, 7, 8,
    ''' 9 and 10 are displayed; elements 2 to 6 are stored but not shown here. A value outside a
    ''' control's Minimum/Maximum makes the Value setter throw ArgumentOutOfRangeException, which
    ''' can leave earlier controls updated and later ones unchanged.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
        trcBrCntrl_MultiLoadSubstraction.Value = GensetMultiLoadParameters(0)
        NumUpDwn_MultiLoadSubstract.Value = GensetMultiLoadParameters(0)
        trcBrCntrl_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        NumUpDwn_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        trcBrCntrl_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        NumUpDwn_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        trcBrCntrl_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        NumUpDwn_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        trcBrCntrl_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        NumUpDwn_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        trcBrCntrl_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
        NumUpDwn_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
    End Sub

#Region "Events Page"

    ''' <summary>
    ''' In this Function there is going to be implemented the translation and functionality check for the input related events
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim FindDigInput As Boolean = False
        Dim tmpStr As String = ""
        Dim DigInNo As Integer = 0
        Dim tmpInParam As UShort
        Dim ParsedInPar As INDataPars
        '*****************************Check if event is a hardware alarm related event range is 0-43
        If tmpRecordCode < 44 Then
            FindDigInput = True
            DigInNo = tmpRecordCode
            '*****************************Check if event is a warning related event range is 256-299
        ElseIf (tmpRecordCode >= 256) And (tmpRecordCode < 300) Then
            FindDigInput = True
            DigInNo = tmpRecordCode - 256
            '*****************************Check if event is a Shutdown related event range is 512-555
        ElseIf (tmpRecordCode >= 512) And (tmpRecordCode < 556) Then
            FindDigInput = True
            DigInNo = tmpRecordCode - 512
        End If

        ' Example: code 260 gives input 4. If that input's parsed InpFunc is 0, the text is the
        ' user name from DigitalInputNames(4), which is the DigIN05Str field. Otherwise it is the
        ' default string DigINDefStr(InpFunc).
        If FindDigInput Then
            tmpInParam = CnfgIOPrm.DigINParam(DigInNo)
            ParsedInPar = ParseInputData(tmpInParam)
            If ParsedInPar.InpFunc = 0 Then
                tmpStr &= DigitalInputNames(DigInNo)
            Else
                tmpStr &= DigINDefStr(ParsedInPar.InpFunc).ToString.Trim
            End If
        Else
            ' Codes outside the three bands (44–255, 300–511, 556 and above) are looked up in
            ' AlarmDefStr by code Mod 256. For example, 300 and 44 both read entry 44, so every
            ' band shares one default table.
            tmpStr &= AlarmDefStr(tmpRecordCode Mod 256).Trim
        End If

        Return tmpStr
    End Function

    ''' <summary>
    ''' Applies the same rule as EventRecordsInputFunctionTest, but to an input index given
    ''' directly: the user name when InpFunc is 0, and the default function text otherwise. Any
    ''' exception, such as an index outside the DigINParam array, yields vbNullString after the
    ''' optional message.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Dim tmpInParam As UShort
        Dim ParsedInPar As INDataPars
        Dim FoundInput As Boolean
        Dim InputFlag As Integer
        Dim tmpStr As String

        Try
            FoundInput = False
            InputFlag = 0
            tmpStr = ""
            tmpInParam = CnfgIOPrm.DigINParam(tmpInputNo)
            ParsedInPar = ParseInputData(tmpInParam)
            If ParsedInPar.InpFunc = 0 Then
                tmpStr &= DigitalInputNames(tmpInputNo)
            Else
                tmpStr &= DigINDefStr(ParsedInPar.InpFunc).ToString.Trim
            End If

            Return tmpStr
        Catch ex As Exception
            If StopErrMsg Then
                MsgBox("FindScadaInputAlarm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return vbNullString
        End Try
    End Function

    ''' <summary>
    ''' Maps input index 0–43 to its stored name field, whose numeric suffix is the index plus one.
    ''' The fields are split across four structures: 1–12 in CnfgInStr1Prm, 13–24 in CnfgInStr2Prm,
    ''' 25–36 in CnfgInStr3Prm and 37–44 in CnfgInStr4Prm. Each field is converted with
    ''' ComFunc.ChrToStr.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim tmpStr As String = ""

        Select Case InputNo
            Case 0
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                tmpStr = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                tmpStr = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                tmpStr = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                tmpStr = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
            ' Any index outside 0–43 matches nothing, so the function returns the empty string it
            ' started with.
            Case Else
        End Select

        Return tmpStr
    End Function

#End Region

End Class
End Namespace
