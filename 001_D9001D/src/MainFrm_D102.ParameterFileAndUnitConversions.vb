' Moves device parameters between a binary file and a 16-bit word buffer, and computes display
' values for the configuration form. The load and save routines share the PrmTypInfo header:
' loading fills it from the file, and saving writes back whatever it holds, so a load followed by
' a save keeps the header. Other routines copy connection settings between controls and
' DevConStatus, run the page and parameter initialisers in a fixed order, convert bar/°C values to
' psi/°F, and size chart ranges. Most routines catch their own exceptions and show a message only
' when DgbMsgEnbl is set; the file routines always show one.
Imports RenlaVel.Sys
Imports RenlaVel.WinForm
Imports RenlaVel.Svc
Imports System.IO
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the three header words into PrmTypInfo and the data words into DataBuf, summing every
    ''' word as it goes. Returns True only when the trailing 32-bit value in the file equals that
    ''' sum. On any failure PrmTypInfo is zeroed and a message is shown, so callers must check the
    ''' result before using either buffer.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim flag As Boolean = False

        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim r As New BinaryReader(fs)
            Dim Chck32BitSum As Integer = 0
            Dim Chck16BitVal As UInt16 = 0
            Dim Chck32TypVal As Integer = 0
            ' The number of data bytes to read is taken from the file length through
            ' getPrmFileLength. It is not fixed at the 2048 words that PrmtrsSaveToPrm writes.
            Dim PrmSize As Integer = getPrmFileLength(CInt(fs.Length))

            ' Files shorter than 3844 bytes are rejected before anything is read, so DataBuf is
            ' left untouched for them.
            If (fs.Length >= 3844) Then
                ' Header words count toward the checksum just like data words.
                For i = 0 To 2
                    Chck16BitVal = r.ReadUInt16
                    Chck32BitSum += Chck16BitVal
                    PrmTypInfo(i) = Chck16BitVal
                Next
                ' VB "/" is floating division and CInt rounds half to even. A PrmSize of 4096
                ' gives an upper index of 2047, so 2048 words are read. An odd size such as 4095
                ' gives 2046.5, which rounds to 2046.
                For i = 0 To CInt(PrmSize / 2 - 1)
                    Chck16BitVal = r.ReadUInt16
                    Chck32BitSum += Chck16BitVal
                    DataBuf(i) = Chck16BitVal
                Next
                ' At most 2051 words of up to 65535 each are summed, so the Integer total cannot
                ' go negative and the conversion to UInt32 succeeds. If every word is zero except
                ' a header of 1, 2, 3, the stored sum must be 6.
                If (r.ReadUInt32 = Convert.ToUInt32(Chck32BitSum And &HFFFFFFFF)) Then
                    flag = True
                Else
                    flag = False
                    ' DataBuf has already been overwritten by this point; only the header is
                    ' cleared on a mismatch.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                flag = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            r.Close()
            fs.Close()

        Catch ex As Exception

            ' This path is reached when the file cannot be opened or ends before PrmSize bytes
            ' plus the checksum have been read (EndOfStreamException).
            If fs IsNot Nothing Then fs.Close()
            MsgBox(languageDict("ParametersLoadFromFile") & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try

        Return flag

    End Function

    ''' <summary>
    ''' Writes the file in the order PrmtrsLoadToPrm reads it back: the PrmTypInfo header, the data
    ''' words, then the running sum of both as a UInt32. Returns False after showing the exception
    ''' text if anything fails.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim flag As Boolean = False
        Dim fs As FileStream = Nothing
        Dim r As BinaryWriter
        Dim Chck32BitSum As Integer = 0

        Try

            ' FileMode.Create truncates an existing file at once, so a failure later in this block
            ' leaves it shorter than a complete parameter file.
            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            r = New BinaryWriter(fs)

            Chck32BitSum = 0

            For i = 0 To 2
                Chck32BitSum += PrmTypInfo(i)
                r.Write(PrmTypInfo(i))
            Next
            ' Always 2048 words, whatever the length of DataBuf. A shorter buffer raises
            ' IndexOutOfRangeException, which lands in the catch below.
            For i = 0 To 2047
                Chck32BitSum += DataBuf(i)
                r.Write(DataBuf(i))
            Next
            ' And with &HFFFFFFFF (Integer -1) keeps every bit, so the value written is the plain
            ' sum that the loader compares against.
            r.Write(Convert.ToUInt32(Chck32BitSum And &HFFFFFFFF))

            r.Close()
            fs.Close()

        Catch ex As Exception
            ' The nested Try keeps a second failure while closing from hiding the message for the
            ' first one.
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Runs the page loaders first, then the parameter initialisers, all in one Try. An exception
    ''' in any call skips every call after it, and the error is silent unless DgbMsgEnbl is set.
    ''' </summary>
    Private Sub GetAllPageCnfgData()
        Try

            GetPageModuleConfig()   'loads module's config. parameter  on all pages
            GetPageGensConfig()     'loads Gens's config. parameter    on all pages
            GetPageMainsConfig()    'loads Mains's config. parameter   on all pages
            GetPageEngineConfig()    'loads Engine's config. parameter   on all pages
            GetPageCommConfig()  'loads Comm's config. parameter  on all pages
            GetPageStdInConfig()    'loads Std-In's config. parameter      on all pages
            GetPageStdOutConfig() 'loads Std-Out's config. parameter       on all pages
            GetPageSnd1Config() 'loads Snd1's config. parameter      on all pages
            GetPageSnd2Config() 'loads Snd2's config. parameter      on all pages
            GetPageSnd3Config() 'loads Snd3's config. parameter      on all pages

            InitGetCnfgPrgPrm() 'initializes prg parameter  to new received data
            InitGetCnfgElcPrm() 'initializes elc parameter  to new received data
            InitGetCnfgEngPrm() 'initializes eng parameter  to new received data
            InitGetCnfgExtrPrm() 'initializes extr parameter  to new received data

            InitGetCnfgIOPrm()  'initializes io parameter  to new received data
            InitGetCnfgSnd01Prm()   'initializes snd01 parameter  to new received data
            InitGetCnfgSnd23Prm()   'initializes snd23 parameter  to new received data
            InitGetCnfgSnd45Prm()   'initializes snd45 parameter  to new received data
            InitGetCnfgSnd67Prm()   'initializes snd67 parameter  to new received data
            InitGetCnfgCommPrm()  'initializes comm parameter  to new received data

            InitGetCnfgSynPrm() 'initializes syn parameter  to new received data
            InitGetCnfgInStr1Prm()
            InitGetCnfgInStr2Prm()
            InitGetCnfgInStr3Prm()
            InitGetCnfgInStr4Prm()

        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the Modbus, Ethernet, IP, gateway, subnet and RS-485 controls into DevConStatus. A
    ''' failure on one assignment skips the rest, so fields after it keep their earlier values.
    ''' </summary>
    Public Sub GetDevConStatus()
        Try

            ' Convert.ToByte and CType to Byte round a Decimal half to even and throw
            ' OverflowException above 255, which ends the copy.
            DevConStatus.SlvAddrs = Convert.ToByte(NumUpDwn_Cnfg_ModBusAdr.Value)
            DevConStatus.MbTcpPort = Convert.ToInt32(NumUpDwn_Cnfg_ModBusTcpPort.Value)
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked
            DevConStatus.NetworkIp(0) = CType(NumUpDwn_Cnfg_NtwIpOct1.Value, Byte)
            DevConStatus.NetworkIp(1) = CType(NumUpDwn_Cnfg_NtwIpOct2.Value, Byte)
            DevConStatus.NetworkIp(2) = CType(NumUpDwn_Cnfg_NtwIpOct3.Value, Byte)
            DevConStatus.NetworkIp(3) = CType(NumUpDwn_Cnfg_NtwIpOct4.Value, Byte)

            DevConStatus.GateWayIp(0) = CType(NumUpDwn_Cnfg_GwyIpOct1.Value, Byte)
            DevConStatus.GateWayIp(1) = CType(NumUpDwn_Cnfg_GwyIpOct2.Value, Byte)
            DevConStatus.GateWayIp(2) = CType(NumUpDwn_Cnfg_GwyIpOct3.Value, Byte)
            DevConStatus.GateWayIp(3) = CType(NumUpDwn_Cnfg_GwyIpOct4.Value, Byte)

            DevConStatus.SubnetMask(0) = CType(NumUpDwn_Cnfg_SubMskOct1.Value, Byte)
            DevConStatus.SubnetMask(1) = CType(NumUpDwn_Cnfg_SubMskOct2.Value, Byte)
            DevConStatus.SubnetMask(2) = CType(NumUpDwn_Cnfg_SubMskOct3.Value, Byte)
            DevConStatus.SubnetMask(3) = CType(NumUpDwn_Cnfg_SubMskOct4.Value, Byte)

            DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked
            ' SelectedIndex is -1 when no baud rate is selected, and that value is stored as is.
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Pushes back only the slave address, TCP port and Ethernet flag. A stored value outside a
    ''' NumericUpDown's Minimum/Maximum throws ArgumentOutOfRangeException, which skips the lines
    ''' after it.
    ''' </summary>
    Public Sub ResetDevConStatus()
        Try
            NumUpDwn_Cnfg_ModBusAdr.Value = CType(DevConStatus.SlvAddrs, Decimal)
            NumUpDwn_Cnfg_ModBusTcpPort.Value = CType(DevConStatus.MbTcpPort, Decimal)
            ChckBx_Cnfg_EthrntEnb.Checked = DevConStatus.EthrntEnb
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox("ResetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Adds up the results of the parameter setters without stopping early, so every setter runs
    ''' even when an earlier one returns nonzero.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Int32
        Dim ErrCnt As Integer = 0
        ErrCnt += InitSetCnfgPrgPrm()      'initializes prg parameter
        ErrCnt += InitSetCnfgElcPrm()      'initializes elc parameter
        ErrCnt += InitSetCnfgEngPrm()      'initializes eng parameter
        ErrCnt += InitSetCnfgExtrPrm()     'initializes extr parameter
        ErrCnt += InitSetCnfgIOPrm()       'initializes io parameter
        ErrCnt += InitSetCnfgSnd01Prm()    'initializes snd01 parameter
        ErrCnt += InitSetCnfgSnd23Prm()    'initializes snd23 parameter
        ErrCnt += InitSetCnfgSnd45Prm()    'initializes snd45 parameter
        ErrCnt += InitSetCnfgSnd67Prm()    'initializes snd67 parameter
        ErrCnt += InitSetCnfgCommPrm()     'initializes comm parameter
        ErrCnt += InitSetCnfgSynPrm()      'initializes syncr parameter
        ErrCnt += InitSetCnfgInStr1Prm()
        ErrCnt += InitSetCnfgInStr2Prm()
        ErrCnt += InitSetCnfgInStr3Prm()
        ErrCnt += InitSetCnfgInStr4Prm()

        Return ErrCnt
    End Function

    ''' <summary>
    ''' For example, 2 bar gives 29.00759 psi.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            Return Val * 14.503795
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 0.0
    End Function
    ''' <summary>
    ''' For example, 100 gives 212 and -40 gives -40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            Return Val * 1.8 + 32.0
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 0.0
    End Function

    ''' <summary>
    ''' TypIx 0 formats a pressure in psi and 1 a temperature in °F, both with one decimal in the
    ''' current culture. 2 gives "---", and any other index falls through with the empty string. An
    ''' input of 1.5 with TypIx 0 becomes 21.7556925, shown as "21.8".
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Int32) As String

        Try
            Dim EngStr As String = ""

            Select Case TypIx
                Case 0
                    EngStr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    EngStr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    EngStr = "---"
            End Select

            Return EngStr
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return "???"
    End Function

    ''' <summary>
    ''' Returns the base unit and the converted unit for the same TypIx values that
    ''' CnvrtUnitToUnitStr uses. Index 2 has no converted unit, so its second string is a blank.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Int32) As String()
        Try
            Dim Str(1) As String
            Select Case TypIx
                Case 0
                    Str(0) = "Bar" : Str(1) = "Psi"
                Case 1
                    Str(0) = "°C" : Str(1) = "°F"
                Case 2
                    Str(0) = "%" : Str(1) = " "
                Case Else
                    Str(0) = "---" : Str(1) = "---"
            End Select

            Return Str
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return New String() {"???", "???"}
    End Function

    ''' <summary>
    ''' Gives the upper chart bound for one sender: the largest value at index 1 of the last
    ''' dimension over 16 modules, raised to a floor, then given headroom. On an exception it
    ''' returns 3, the same as the usual floor.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short

        Try
            Dim SouSalModIx As Int32 = SndIx
            Dim ModCnt As Integer
            Dim MaxVal As Int16

            MaxVal = 0
            ' The running maximum starts at 0, so the result is never below 0 even when every
            ' reading is negative.
            For ModCnt = 0 To 15
                If (ValBuf(SouSalModIx, ModCnt, 1) > MaxVal) Then
                    MaxVal = ValBuf(SouSalModIx, ModCnt, 1)
                End If
            Next
            ' With a negative stored minimum the floor is that minimum plus 3, which may be 0 or
            ' lower and then has no effect. A minimum of -1 gives a floor of 2, and with all
            ' readings at 0 the result is 2 (2.2 rounds down).
            If SndMinValBuf(SouSalModIx) < 0 Then
                If (MaxVal < (SndMinValBuf(SouSalModIx) + 3)) Then MaxVal = CShort(SndMinValBuf(SouSalModIx) + 3)
            Else
                If (MaxVal < 3) Then MaxVal = 3
            End If
            ' This adds 10% headroom, rounded to the nearest Short. A largest value of 50 gives
            ' 55, and the floor of 3 stays 3 (3.3 rounds down). A largest value above 29788
            ' is held at Short.MaxValue.
            MaxVal = CShort(Math.Min(110 * MaxVal / 100.0, Short.MaxValue))
            Return MaxVal
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 3
    End Function

    ''' <summary>
    ''' Gives the lower chart bound: the smallest value at index 1 of the last dimension over 16
    ''' modules. Zero or above becomes 0; below zero the value is pushed 10% further down. The catch
    ''' returns 0.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short

        Try
            Dim SouSalModIx As Int32 = SndIx
            Dim ModCnt As Integer
            Dim MinVal As Int16

            MinVal = 0
            For ModCnt = 0 To 15
                If (ValBuf(SouSalModIx, ModCnt, 1) < MinVal) Then
                    MinVal = ValBuf(SouSalModIx, ModCnt, 1)
                End If
            Next

            If (MinVal >= 0) Then
                MinVal = 0
            Else
                ' CShort rounds half to even, so -50 gives -55, -3 gives -3 (from -3.3) and -25
                ' gives -28 (from -27.5). A minimum of -29790 or lower falls outside Short, so the
                ' catch path returns 0.
                MinVal = CShort(110 * MinVal / 100.0)
            End If

            Return MinVal
        Catch ex As Exception
            If DgbMsgEnbl Then
                MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' 255 is the selector that makes EngRpmLimLblSet refresh all four rpm limit rows. The same
    ''' value is passed to the voltage and frequency label setters.
    ''' </summary>
    Private Sub InitScndValLbl()
        Dim RowIx As Integer

        RowIx = 255

        EngRpmLimLblSet(RowIx)

        GensVoltLimLblSet(RowIx)
        GensFrqLimLblSet(RowIx)

        MainsVoltLimLblSet(RowIx)
        MainsFrqLimLblSet(RowIx)

    End Sub

    ''' <summary>
    ''' Each rpm limit percentage is applied to the rpm entry (index 2) of all three nominal sets
    ''' and shown in three labels. RowIx 0 to 3 refresh a single row, 255 refreshes all four, and
    ''' any other value changes nothing. The nominal values are reread from the controls on every
    ''' call.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)

        Dim NomData1 As Decimal() = NomValSet(0)
        Dim NomData2 As Decimal() = NomValSet(1)
        Dim NomData3 As Decimal() = NomValSet(2)

        Dim NomVal1 As Decimal = NomData1(2)
        Dim NomVal2 As Decimal = NomData2(2)
        Dim NomVal3 As Decimal = NomData3(2)

        Dim tmp As Decimal

        Select Case RowIx
            Case 0
                ' The percentage is a signed offset from nominal: 1500 rpm with -10 gives 1500 -
                ' 150 = 1350, shown as "1350".
                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)
            Case 1
                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)
            Case 2
                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)
            Case 3
                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)
            ' This repeats cases 0 to 3 in order, so changes to one row's formula or labels must
            ' also be made here.
            Case 255
                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)

                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)

                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)

                tmp = NomVal1 + NomVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", tmp)

                tmp = NomVal2 + NomVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", tmp)

                tmp = NomVal3 + NomVal3 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", tmp)
        End Select

    End Sub

    ''' <summary>
    ''' Shows each voltage setting as entered, then multiplied by the transformer factor GnVltTrns.
    ''' For example, a nominal 230 with a factor of 2 displays 460.0. Hysteresis and crank-cut
    ''' values are shown without decimals.
    ''' </summary>
    Private Sub RfrshDisplydVal()

        Dim tmp As Decimal = 0D

        tmp = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", tmp)

        tmp = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", tmp)

        tmp = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", tmp)

        tmp = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", tmp)

        tmp = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", tmp)

        tmp = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", tmp)

        tmp = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", tmp)

        tmp = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", tmp)

        tmp = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", tmp)

    End Sub
    ''' <summary>
    ''' Returns a new array holding the nominal voltage, frequency and rpm, at indexes 0 to 2, for
    ''' set 0, 1 or 2.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()

        Dim Val(2) As Decimal

        ' Any other Slct falls through and returns three zeros, which makes every derived rpm
        ' limit 0.
        Select Case Slct
            Case 0
                Val(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                Val(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                Val(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                Val(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                Val(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                Val(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                Val(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                Val(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                Val(2) = NumUpDwn_Cnfg_Rpm3.Value
        End Select

        Return Val

    End Function

End Class
End Namespace
