' Reads the multi-load settings block from the device, shows it on paired slider and number
' controls, turns event record codes and input indexes into display names, and keeps three other
' slider and number pairs in step. A read first unlocks configuration access, then reads holding
' registers as described by ModBusRam.RDGensetMultiLoad. It copies eleven registers from
' MBVariable.MBRdRegBuf into MBVariable.GensetMultiLoadParameters and pushes six of them to the
' controls. Naming looks up an input's parameter word in CnfgIOPrm.DigINParam: input function 0
' gives the configured input name, and any other function gives the text from
' ModBusRam.DigINDefStr. Each slider and number handler returns at once while
' MBVariable.AllEvntEnb is false.
Imports System.IO.Ports
Imports System
Imports System.Security.Cryptography
Imports System.Net.Sockets
Imports D9001D.LngRsrcMngr

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handlers at the end keep three slider and number pairs in step: pairs 2 and 4 at a ratio
    ''' of 10, and pair 5 at a ratio of 2.
    ''' </summary>
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBar5 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown

#Region "Device Programming Functions"

#Region "READ MultiLoad"
    ''' <summary>
    ''' Returns 1 on success. It returns 255 when the unlock fails, when the register read fails, or
    ''' when anything throws, including a control rejecting a value.
    ''' </summary>
    Private Function GetDeviceMultiLoadValuesFromDevice() As Byte
        Try
            Dim RetVal As Byte = 0

            Dim tmpParams(,) As Integer = ModBusRam.RDGensetMultiLoad

            ' The unlock must return 1 before any register is read; any other result ends with 255
            ' and leaves the stored parameters untouched.
            RetVal = UnLockDevCnfgRdPassWord()

            If RetVal = 1 Then
                ' The request is set up from tmpParams before Glb_ReadHoldingRegister runs, and a
                ' result of 1 means MBRdRegBuf holds the answer.
                MBVariable.SetMBVars(tmpParams, 0)
                RetVal = MBVariable.Glb_ReadHoldingRegister()
                If RetVal = 1 Then
                    ' Registers 0 to 10 are copied one to one, and the controls are updated only
                    ' after all eleven are stored, so a failed read leaves both the old values and
                    ' the controls as they were.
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
                    ' A stored value outside a control's Minimum to Maximum range makes setting
                    ' Value throw ArgumentOutOfRangeException. That exception is caught below and
                    ' gives 255, even though the parameters were already stored.
                    LoadValuesToGUI_GensetMultiLoadParameters()

                    Return 1
                Else
                    Return 255
                End If
            Else

                Return 255
            End If
        Catch ex As Exception
            If False Then MsgBox("GetDeviceMultiLoadValuesFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 255
        End Try
    End Function
    ''' <summary>
    ''' Shows indexes 0, 1, 7, 8, 9 and 10 of the stored parameters; indexes 2 to 6 are stored but
    ''' not shown by this method.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()

        ' Each slider and its number box get the same raw value here, unlike the scaled pairs at
        ' the end of the file.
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

#Region "Digital Input Configuration"

    ''' <summary>
    ''' Maps an event record code to a name. Codes below 44 are input indexes as they stand. Codes
    ''' 256 to 299 take off 256 and codes 512 to 555 take off 512, so 260 and 516 both give input 4.
    ''' Every other code uses the alarm table at code Mod 256, so 300 gives entry 44.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        ' BoolToSearch marks codes that map to a digital input, and StrToSearch then holds that
        ' input index, 0 to 43.
        Dim BoolToSearch As Boolean = False
        Dim StrToSearch As Integer = 0
        EventRecordsInputFunctionTest = ""
        ' Codes 44 to 255 match no branch and go to the alarm table at the same index.
        If tmpRecordCode < 44 Then
            BoolToSearch = True
            StrToSearch = tmpRecordCode
        ElseIf tmpRecordCode >= 256 And tmpRecordCode < 300 Then
            BoolToSearch = True
            StrToSearch = tmpRecordCode - 256
        ElseIf tmpRecordCode >= 512 And tmpRecordCode < 556 Then
            BoolToSearch = True
            StrToSearch = tmpRecordCode - 512
        End If
        ' For example, code 260 gives index 4 and reads DigINParam(4). Function 0 then returns the
        ' name held in DigIN05Str, and any other function returns the trimmed DigINDefStr text for
        ' that function.
        If BoolToSearch = True Then
            Dim tmpIPrm As UShort = CnfgIOPrm.DigINParam(StrToSearch)
            Dim tmpPar As INDataPars = ParseInputData(tmpIPrm)

            If tmpPar.InpFunc = 0 Then
                EventRecordsInputFunctionTest += DigitalInputNames(StrToSearch)
            Else
                EventRecordsInputFunctionTest += (ModBusRam.DigINDefStr(tmpPar.InpFunc).ToString).Trim
            End If
        Else
            ' Code 300 gives 300 Mod 256 = 44, and code 600 gives 88. This method has no Try
            ' block, so an out-of-range table lookup throws to the caller.
            EventRecordsInputFunctionTest += (ModBusRam.AlarmDefStr(tmpRecordCode Mod 256)).Trim
        End If
    End Function
    ''' <summary>
    ''' Applies the same naming rule as the input branch above, but to an input index given
    ''' directly, with no code translation. Any exception returns Nothing rather than an empty
    ''' string, so callers may get either.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String

        Try
            Dim ToRetInput As Boolean = False
            Dim TmpIputNo As Integer = 0
            Dim tmpReturnDescription As String = ""
            ' ParseInputData splits the parameter word into fields, and only InpFunc decides which
            ' name is used.
            Dim tmpIPrm As UShort = CnfgIOPrm.DigINParam(tmpInputNo)
            Dim tmpPar As INDataPars = ParseInputData(tmpIPrm)
            If tmpPar.InpFunc = 0 Then
                tmpReturnDescription += DigitalInputNames(tmpInputNo)
            Else
                tmpReturnDescription += (ModBusRam.DigINDefStr(tmpPar.InpFunc).ToString).Trim
            End If

            Return tmpReturnDescription
        Catch ex As Exception
            If False Then MsgBox("FindScadaInputAlarm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Indexes 0 to 11 read CnfgInStr1Prm, 12 to 23 read CnfgInStr2Prm, 24 to 35 read CnfgInStr3Prm
    ''' and 36 to 43 read CnfgInStr4Prm. Each name goes through ComFunc.ChrToStr, and any other
    ''' index returns an empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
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
        Return DigitalInputNames
    End Function

#End Region

    ''' <summary>
    ''' The slider holds tenths of the box value: 2.5 in the box sets the slider to 25. Any finer
    ''' fraction is rounded when the product is converted to the slider's whole-number Value.
    ''' </summary>
    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not MBVariable.AllEvntEnb Then Return
        TrackBar4.Value = NumericUpDown4.Value * 10
    End Sub
    Private Sub TrackBar4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not MBVariable.AllEvntEnb Then Return
        ' Slider 25 gives 2.5 in the box, the inverse of the handler above, so a round trip
        ' returns the same slider position.
        NumericUpDown4.Value = TrackBar4.Value / 10.0
    End Sub

    ''' <summary>
    ''' The slider holds halves: 3.5 in the box sets the slider to 7.
    ''' </summary>
    Private Sub NumericUpDown5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not MBVariable.AllEvntEnb Then Return
        TrackBar5.Value = NumericUpDown5.Value * 2
    End Sub

    ''' <summary>
    ''' Slider 7 gives 3.5, so the box moves in steps of 0.5 when driven from the slider.
    ''' </summary>
    Private Sub TrackBar5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not MBVariable.AllEvntEnb Then Return
        NumericUpDown5.Value = TrackBar5.Value / 2.0
    End Sub

    ''' <summary>
    ''' Works on the same tenths scale as pair 4: 1.2 in the box sets the slider to 12.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not MBVariable.AllEvntEnb Then Return
        TrackBar2.Value = NumericUpDown2.Value * 10
    End Sub

    ''' <summary>
    ''' Slider 12 gives 1.2 in the box, reversing the scale used above.
    ''' </summary>
    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not MBVariable.AllEvntEnb Then Return
        NumericUpDown2.Value = TrackBar2.Value / 10.0
    End Sub
#End Region

End Class
End Namespace
