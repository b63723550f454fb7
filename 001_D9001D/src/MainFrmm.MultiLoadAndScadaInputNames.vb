' Moves a block of eleven genset multi-load parameters between the device and the form, and builds
' display names for digital inputs and event record codes. A read unlocks configuration access,
' reads the holding registers named by RDGensetMultiLoad into GensetMultiLoadParameters, then
' shows six of those values in paired trackbar and numeric controls. A write builds an
' eleven-register block from the numeric controls plus slots 2 to 6 of GensetMultiLoadParameters,
' so those five slots go out with whatever the array last held. An input name is either the
' configured text for that input or a function description, chosen by the input's parsed function
' code. Both device methods return 1 on success and 255 otherwise.
Imports System.Threading.Thread
Imports System.ComponentModel.BackgroundWorker
Imports System.Drawing.Drawing2D

Imports System.Data.OleDb
Imports System.Data.DataTable

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills MBWrRegBuf slots 0 to 10 and sends them in one multi-register write. Convert.ToUInt16
    ''' on a control's Decimal value rounds any fraction. It throws OverflowException outside 0 to
    ''' 65535, and the Catch below turns that into 255.
    ''' </summary>
    Private Function SetDeviceMultiLoadValuesToDevice() As Byte
        Try
            MBWrRegBuf(0) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstract.Value)
            MBWrRegBuf(1) = Convert.ToUInt16(NumUpDwn_MultiLoadAdd.Value)
            MBWrRegBuf(2) = CUShort(GensetMultiLoadParameters(2))
            MBWrRegBuf(3) = CUShort(GensetMultiLoadParameters(3))
            MBWrRegBuf(4) = CUShort(GensetMultiLoadParameters(4))
            MBWrRegBuf(5) = CUShort(GensetMultiLoadParameters(5))
            MBWrRegBuf(6) = CUShort(GensetMultiLoadParameters(6))
            MBWrRegBuf(7) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionStart.Value)
            MBWrRegBuf(8) = Convert.ToUInt16(NumUpDwn_MultiLoadSubstractionWait.Value)
            MBWrRegBuf(9) = Convert.ToUInt16(NumUpDwn_MultiLoadAddStart.Value)
            MBWrRegBuf(10) = Convert.ToUInt16(NumUpDwn_MultiLoadAddWait.Value)
            ' Slots 0, 1 and 7 to 10 come from the controls. Slots 2 to 6 take the values last read
            ' into GensetMultiLoadParameters, so the block goes out in the same 0 to 10 layout as the read.
            SetMBVars(CUShort(475), CByte(11), CByte(1))

            ' SetMBVars runs first because this write sends the buffer and settings it has just
            ' prepared.
            Dim SetDeviceParamsError As Short = Glb_WriteMultiRegister()
            ' A result of 1 from Glb_WriteMultiRegister returns 1. Any other result or any
            ' exception returns 255.
            If SetDeviceParamsError = 1 Then
                Return 1
            End If

            Return 255
        Catch ex As Exception
            Return 255
        End Try
    End Function

    ''' <summary>
    ''' Works through three gates: unlock, read, then copy and display. TimeOutCntr holds each
    ''' step's status, and only 1 lets the next step run. A failed unlock or read returns 255 before
    ''' the array or the controls change.
    ''' </summary>
    Private Function GetDeviceMultiLoadValuesFromDevice() As Byte
        Dim TmpAddress As Integer(,)
        Dim TimeOutCntr As Byte
        Try
            TimeOutCntr = 0
            TmpAddress = RDGensetMultiLoad
            ' The read is attempted only when the unlock reports 1.
            TimeOutCntr = UnLockDevCnfgRdPassWord()
            If TimeOutCntr = 1 Then
                SetMBVars(TmpAddress, 0)
                ' On success MBRdRegBuf holds the block in the same 0 to 10 order that the write
                ' uses.
                TimeOutCntr = Glb_ReadHoldingRegister()
                If TimeOutCntr = 1 Then
                    GensetMultiLoadParameters(0) = MBRdRegBuf(0)    'Load substraction time
                    GensetMultiLoadParameters(1) = MBRdRegBuf(1)    'Load add time
                    GensetMultiLoadParameters(2) = MBRdRegBuf(2)    'Load substraction a lvl
                    GensetMultiLoadParameters(3) = MBRdRegBuf(3)    'Load add b lvl
                    GensetMultiLoadParameters(4) = MBRdRegBuf(4)    'Load add a lvl 
                    GensetMultiLoadParameters(5) = MBRdRegBuf(5)    'Genset max limit to stop load add
                    GensetMultiLoadParameters(6) = MBRdRegBuf(6)    'Genset max limit to stop load substraction
                    GensetMultiLoadParameters(7) = MBRdRegBuf(7)    'Genset time to start load substraction
                    GensetMultiLoadParameters(8) = MBRdRegBuf(8)    'Genset time to wait after load substraction
                    GensetMultiLoadParameters(9) = MBRdRegBuf(9)    'Genset time to start load add
                    GensetMultiLoadParameters(10) = MBRdRegBuf(10)  'Genset time to wait after load add
                    ' All eleven slots are stored before the controls refresh. Slots 2 to 6 have
                    ' no control here and are kept only so the next write can send them back. If
                    ' this call throws, the method returns 255 even though the array is already
                    ' updated.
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
    ''' Pushes slots 0, 1 and 7 to 10 into their trackbar and numeric pairs. Each control throws
    ''' ArgumentOutOfRangeException if a value is outside its Minimum to Maximum range. A throw
    ''' leaves earlier pairs updated and later ones unchanged, and the caller's Catch returns 255.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
        'Load substraction time
        trcBrCntrl_MultiLoadSubstraction.Value = GensetMultiLoadParameters(0)
        NumUpDwn_MultiLoadSubstract.Value = GensetMultiLoadParameters(0)
        'Load add time
        trcBrCntrl_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        NumUpDwn_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        'Genset time to start load substraction
        trcBrCntrl_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        NumUpDwn_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        'Genset time to wait after load substraction
        trcBrCntrl_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        NumUpDwn_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        'Genset time to start load add
        trcBrCntrl_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        NumUpDwn_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        'Genset time to wait after load add
        trcBrCntrl_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
        NumUpDwn_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
    End Sub

    ''' <summary>
    ''' Turns an event record code into display text. Codes in a digital-input band resolve through
    ''' that input's configuration. For example, code 18 reads DigINParam(18) and returns either the
    ''' configured name or the function text.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim IsDigitalInputAlarm As Boolean = False
        Dim DINo As Integer = 0
        Dim retStr As String = ""
        ' Three bands map to digital inputs 0 to 43: codes below 44 as they stand, 256 to 299 less
        ' 256, and 512 to 555 less 512. For example 530 maps to 18.
        If (tmpRecordCode < 44) Then
            IsDigitalInputAlarm = True
            DINo = tmpRecordCode
        ElseIf (tmpRecordCode >= 256 And tmpRecordCode < 300) Then
            IsDigitalInputAlarm = True
            DINo = tmpRecordCode - 256
        ElseIf (tmpRecordCode >= 512 And tmpRecordCode < 556) Then
            IsDigitalInputAlarm = True
            DINo = tmpRecordCode - 512
        End If
        If (IsDigitalInputAlarm) Then
            Dim tmpData As UShort = CnfgIOPrm.DigINParam(DINo)
            Dim ParseToNew As INDataPars = ParseInputData(tmpData)
            ' An InpFunc of 0 takes the configured name text for the input. Any other value
            ' indexes DigINDefStr, and the result is trimmed.
            If ParseToNew.InpFunc = 0 Then
                retStr += DigitalInputNames(DINo)
            Else
                retStr += DigINDefStr(ParseToNew.InpFunc).ToString.Trim
            End If
        Else
            ' Every other code looks up AlarmDefStr by its low byte. For example 600 gives entry
            ' 88.
            retStr += AlarmDefStr(tmpRecordCode Mod 256).Trim
        End If
        Return retStr
    End Function

    ''' <summary>
    ''' Gives the same name lookup as the digital-input branch of EventRecordsInputFunctionTest, but
    ''' takes the input number directly with no band mapping. An out-of-range number or any failure
    ''' in the lookup returns Nothing, not an empty string.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Try
            Dim TestScadaCont As Boolean = False
            Dim tmpScadaCounter As Integer = 0
            Dim tmpText As String = ""

            Dim tmpData As UShort = CnfgIOPrm.DigINParam(tmpInputNo)
            Dim ParseTo1 As INDataPars = ParseInputData(tmpData)
            ' InpFunc 0 uses the configured name, so an input outside 0 to 43 yields an empty
            ' string here. A nonzero value picks the trimmed DigINDefStr entry.
            If ParseTo1.InpFunc = 0 Then
                tmpText += DigitalInputNames(tmpInputNo)
            Else
                tmpText += DigINDefStr(ParseTo1.InpFunc).ToString.Trim
            End If
            Return tmpText
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Maps a zero-based input number to its one-based name field across four records. Inputs 0 to
    ''' 11 read CnfgInStr1Prm, 12 to 23 read CnfgInStr2Prm, 24 to 35 read CnfgInStr3Prm, and 36 to
    ''' 43 read CnfgInStr4Prm. Each field passes through ComFunc.ChrToStr.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        ' No Case matches a number outside 0 to 43, so the function returns this empty string for
        ' it.
        DigitalInputNames = ""
        Select Case InputNo
            Case 0
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                ' Input 12 is where the second record begins. Its field is named DigIN13Str
                ' because field names count from 1.
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                ' Input 24 starts the third record. For example, input 30 reads
                ' CnfgInStr3Prm.DigIN31Str.
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                ' Input 36 starts the fourth record, which holds only eight names, ending at
                ' DigIN44Str for input 43.
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                DigitalInputNames = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
        End Select
    End Function

End Class
End Namespace
