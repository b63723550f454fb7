' Sizes the alarm-threshold controls for three sensor tables, picks their unit labels, and reads
' and writes the parameter file with a word-sum checksum. SetMaxValSndCntrl takes each table's
' minimum and then its maximum, because MaxValFnc reads the minimum that was just stored. It gives
' the values in tenths to the numeric controls and as raw values to the track bars. The file holds
' three header words for PrmTypInfo, then parameter words, then a 32-bit sum of all earlier words;
' load checks that sum and save appends it. Other routines read every configuration page, save and
' restore the connection settings, and convert bar to psi and Celsius to Fahrenheit. Many routines
' swallow their exceptions without a message, so a failure can leave controls only partly updated.
Imports System.IO
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''''''''''Sound Setup ''''''''''

    Public SndTable(,,) As Short
    ''' <summary>
    ''' Raw maximum from MaxValFnc for each sensor index, ten times the value shown on the numeric
    ''' controls.
    ''' </summary>
    Public SndMaxValBuf() As Short
    ''' <summary>
    ''' Raw minimum from MinValFnc for each sensor index. MaxValFnc reads this entry to set its
    ''' floor, so it must be written before MaxValFnc runs.
    ''' </summary>
    Public SndMinValBuf() As Short
    ''' <summary>
    ''' Only entries 1 to 15 are read here; SetWrRegBufChckSum copies them into the write-register
    ''' buffer.
    ''' </summary>
    Private ChckSumBuf() As UShort
    ''' <summary>
    ''' Sets the range of the four threshold numeric controls and four track bars of one sensor from
    ''' its table. Errors are swallowed, so a failure part-way leaves some ranges changed and others
    ''' not.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
        Try
            Dim MinValBuf, MaxValBuf As Short
            Dim MinValInt, MaxValInt As Integer
            Dim MinVal, MaxVal As Decimal

            MinValInt = 0 : MinVal = 0
            ' The minimum must be stored before MaxValFnc runs, because MaxValFnc reads
            ' SndMinValBuf(SndIx) to keep the maximum above it.
            MinValBuf = MinValFnc(SndTable, SndIx)
            SndMinValBuf(SndIx) = MinValBuf
            ' Raw values are tenths. A raw -55 shows as -5.5 on the numeric controls, while the
            ' track bars use -55 directly.
            MinValInt = MinValBuf : MinVal = MinValBuf / 10

            MaxValInt = 0 : MaxVal = 0
            MaxValBuf = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = MaxValBuf
            MaxValInt = MaxValBuf : MaxVal = MaxValBuf / 10

            ' The four thresholds are offset from each other by one step: 0.1 on the numeric
            ' controls and 1 on the track bars. This leaves room for low alarm, low warning, high
            ' warning and high alarm to stay in ascending order. With -5.5 and 27.5, the high
            ' alarm runs from -5.2 to 27.5 and the low alarm from -5.5 to 27.2. Any SndIx other
            ' than 0, 1 or 2 changes no control, but both buffers are still written.
            Select Case SndIx
                Case 0
                    NumUpDwn_HighAlrm_Snd1.Maximum = MaxVal
                    NumUpDwn_HighWarn_Snd1.Maximum = MaxVal - 0.1D
                    NumUpDwn_LowWarn_Snd1.Maximum = MaxVal - 0.2D
                    NumUpDwn_LowAlrm_Snd1.Maximum = MaxVal - 0.3D
                    TrckBr_HighAlrm_Snd1.Maximum = MaxValInt
                    TrckBr_HighWarn_Snd1.Maximum = MaxValInt - 1
                    TrckBr_LowWarn_Snd1.Maximum = MaxValInt - 2
                    TrckBr_LowAlrm_Snd1.Maximum = MaxValInt - 3

                    ' Maximums are set before minimums. MaxValFnc keeps the maximum at least 3 raw
                    ' steps above the minimum, so each minimum stays at or below its new maximum.
                    NumUpDwn_HighAlrm_Snd1.Minimum = MinVal + 0.3D
                    NumUpDwn_HighWarn_Snd1.Minimum = MinVal + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = MinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = MinVal
                    TrckBr_HighAlrm_Snd1.Minimum = MinValInt + 3
                    TrckBr_HighWarn_Snd1.Minimum = MinValInt + 2
                    TrckBr_LowWarn_Snd1.Minimum = MinValInt + 1
                    TrckBr_LowAlrm_Snd1.Minimum = MinValInt

                Case 1
                    NumUpDwn_HighAlrm_Snd2.Maximum = MaxVal
                    NumUpDwn_HighWarn_Snd2.Maximum = MaxVal - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = MaxVal - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = MaxVal - 0.3D
                    TrckBr_HighAlrm_Snd2.Maximum = MaxValInt
                    TrckBr_HighWarn_Snd2.Maximum = MaxValInt - 1
                    TrckBr_LowWarn_Snd2.Maximum = MaxValInt - 2
                    TrckBr_LowAlrm_Snd2.Maximum = MaxValInt - 3

                    NumUpDwn_HighAlrm_Snd2.Minimum = MinVal + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = MinVal + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = MinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = MinVal
                    TrckBr_HighAlrm_Snd2.Minimum = MinValInt + 3
                    TrckBr_HighWarn_Snd2.Minimum = MinValInt + 2
                    TrckBr_LowWarn_Snd2.Minimum = MinValInt + 1
                    TrckBr_LowAlrm_Snd2.Minimum = MinValInt

                Case 2
                    NumUpDwn_HighAlrm_Snd3.Maximum = MaxVal
                    NumUpDwn_HighWarn_Snd3.Maximum = MaxVal - 0.1D
                    NumUpDwn_LowWarn_Snd3.Maximum = MaxVal - 0.2D
                    NumUpDwn_LowAlrm_Snd3.Maximum = MaxVal - 0.3D
                    TrckBr_HighAlrm_Snd3.Maximum = MaxValInt
                    TrckBr_HighWarn_Snd3.Maximum = MaxValInt - 1
                    TrckBr_LowWarn_Snd3.Maximum = MaxValInt - 2
                    TrckBr_LowAlrm_Snd3.Maximum = MaxValInt - 3

                    NumUpDwn_HighAlrm_Snd3.Minimum = MinVal + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = MinVal + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = MinVal + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = MinVal
                    TrckBr_HighAlrm_Snd3.Minimum = MinValInt + 3
                    TrckBr_HighWarn_Snd3.Minimum = MinValInt + 2
                    TrckBr_LowWarn_Snd3.Minimum = MinValInt + 1
                    TrckBr_LowAlrm_Snd3.Minimum = MinValInt

            End Select

        Catch ex As Exception
            '---------------------->
            If False Then
                ' The If False guard means this message never appears; any exception simply ends
                ' the method.
                MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            '------------------------>
        End Try
    End Sub
    ''' <summary>
    ''' Chooses the unit label texts for one sensor by searching its type text for the localized
    ''' words for pressure, temperature, then percentage or fuel level. The first match wins, so a
    ''' text that contains both the pressure and temperature words gets pressure units.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        Try
            Dim Unit1Str, Unit2Str As String
            ' InStr returns a 1-based position or 0, and a non-zero Integer counts as True in the
            ' If test.
            If InStr(SndTyp, languageDict("Pressure")) Then
                Unit1Str = SetUnitLblStr(0)(0)
                Unit2Str = SetUnitLblStr(0)(1)
            ElseIf InStr(SndTyp, languageDict("Temperature")) Then
                Unit1Str = SetUnitLblStr(1)(0)
                Unit2Str = SetUnitLblStr(1)(1)
            ElseIf InStr(SndTyp, languageDict("Percentage")) Or InStr(SndTyp, languageDict("FuelLevel")) Then
                Unit1Str = SetUnitLblStr(2)(0)
                Unit2Str = SetUnitLblStr(2)(1)
            Else
                ' A type that matches none of the words shows --- in both labels.
                Unit1Str = "---"
                Unit2Str = "---"
            End If
            ' An index outside 0 to 2 leaves every label unchanged.
            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = Unit1Str
                    Lbl_AlrmUnit2_Snd1.Text = Unit2Str
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = Unit1Str
                    Lbl_AlrmUnit2_Snd2.Text = Unit2Str
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = Unit1Str
                    Lbl_AlrmUnit2_Snd3.Text = Unit2Str
            End Select
        Catch ex As Exception
            '---------------------->
            If False Then
                MsgBox("MainFrm_D500/SetValLblUnitSndCntrl() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            '------------------------>
        End Try
    End Sub

    '#################### Load/Save Parameter to File with Checksum ############################
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        ' When Sts is True, copies ChckSumBuf entries 1 to 15 into MBWrRegBuf at 1 + 128 × k for k
        ' = 0 to 14, which is the second word of each 128-word block from 1 to 1793. When Sts is
        ' False, those same 15 words are zeroed. No other register changes.
        Try
            Select Case Sts
                Case True
                    ' For example, entry 4 lands at 1 + 128 × 3 = 385.
                    MBWrRegBuf(1) = ChckSumBuf(1)       '#############
                    MBWrRegBuf(129) = ChckSumBuf(2)     '#############
                    MBWrRegBuf(257) = ChckSumBuf(3)     '#############
                    MBWrRegBuf(385) = ChckSumBuf(4)     '#############
                    MBWrRegBuf(513) = ChckSumBuf(5)     '#############
                    MBWrRegBuf(641) = ChckSumBuf(6)     '#############
                    MBWrRegBuf(769) = ChckSumBuf(7)     '#############
                    MBWrRegBuf(897) = ChckSumBuf(8)     '#############
                    MBWrRegBuf(1025) = ChckSumBuf(9)     '#############
                    MBWrRegBuf(1153) = ChckSumBuf(10)     '#############
                    MBWrRegBuf(1281) = ChckSumBuf(11)     '#############
                    MBWrRegBuf(1409) = ChckSumBuf(12)     '#############
                    MBWrRegBuf(1537) = ChckSumBuf(13)     '#############
                    MBWrRegBuf(1665) = ChckSumBuf(14)     '#############
                    MBWrRegBuf(1793) = ChckSumBuf(15)     '#############

                Case False
                    MBWrRegBuf(1) = 0       '#############
                    MBWrRegBuf(129) = 0     '#############
                    MBWrRegBuf(257) = 0     '#############
                    MBWrRegBuf(385) = 0     '#############
                    MBWrRegBuf(513) = 0     '#############
                    MBWrRegBuf(641) = 0     '#############
                    MBWrRegBuf(769) = 0     '#############
                    MBWrRegBuf(897) = 0     '#############
                    MBWrRegBuf(1025) = 0    '#############
                    MBWrRegBuf(1153) = 0    '#############
                    MBWrRegBuf(1281) = 0    '#############
                    MBWrRegBuf(1409) = 0    '#############
                    MBWrRegBuf(1537) = 0    '#############
                    MBWrRegBuf(1665) = 0    '#############
                    MBWrRegBuf(1793) = 0    '#############


            End Select

        Catch ex As Exception
            '---------------------->
            If False Then
                MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            '------------------------>
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the 32-bit value after the data equals the sum of every 16-bit word
    ''' before it. That covers the three header words put into PrmTypInfo and the data words put
    ''' into DataBuf. Each failure path clears PrmTypInfo and shows a message.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        PrmtrsLoadToPrm = False
        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim r As New BinaryReader(fs)
            Dim CheckSum32 As Integer
            Dim ReadUInt16 As UShort
            Dim Ix, Iy, CntMax As Integer

            CheckSum32 = 0
            ReadUInt16 = 0
            Iy = 0

            ' getPrmFileLength turns the file length into a data byte count. The loop reads half
            ' that many words, so DataBuf needs at least that many elements, or the read fails
            ' into the Catch.
            CntMax = getPrmFileLength(fs.Length)

            ' A file shorter than 3844 bytes is rejected before any read, with PrmTypInfo cleared
            ' and DataBuf left untouched.
            If fs.Length >= 3844 Then
                For Ix = 0 To 2
                    ReadUInt16 = r.ReadUInt16
                    CheckSum32 += ReadUInt16
                    PrmTypInfo(Ix) = ReadUInt16
                Next
                For Iy = 0 To (CntMax) / 2 - 1
                    ReadUInt16 = r.ReadUInt16
                    CheckSum32 += ReadUInt16
                    ' DataBuf is filled as the words are read. After a checksum mismatch it
                    ' already holds the file's words even though the function returns False; only
                    ' PrmTypInfo is cleared.
                    DataBuf(Iy) = ReadUInt16
                Next
                ' Every word is non-negative and the Integer sum stays far below its limit, so the
                ' mask leaves the sum unchanged. CUInt then gives the same number the saver wrote.
                ' For example, header words 1, 2, 3 and data words 10, 20 need a stored checksum
                ' of 36.
                If r.ReadUInt32 = CUInt(CheckSum32 And &HFFFFFFFF) Then
                    PrmtrsLoadToPrm = True
                Else
                    PrmtrsLoadToPrm = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                PrmtrsLoadToPrm = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            '----------------------------------------------------------->
            r.Close()
            ' Closing the reader already closes fs, so this second Close has no further effect.
            fs.Close()
        Catch ex As Exception
            '---------------------->
            MsgBox(languageDict("ParametersLoadFromFile") & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            ' A file that ends early makes ReadUInt16 or ReadUInt32 throw, which lands here. The
            ' result is False, and the stream is closed before returning.
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
            '------------------------>
        End Try
    End Function
    ''' <summary>
    ''' Writes the format PrmtrsLoadToPrm expects: the three PrmTypInfo words, exactly 2048 DataBuf
    ''' words, then the 32-bit sum of everything before it. FileMode.Create replaces any existing
    ''' file. On an exception the method shows the message, closes the stream and returns False,
    ''' which can leave a partly written file.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim w As New BinaryWriter(fs)
            Dim i, j, CheckSum32 As Integer

            CheckSum32 = 0 : i = 0
            For i = 0 To 2
                CheckSum32 += PrmTypInfo(i)
                w.Write(PrmTypInfo(i))
            Next
            ' The count is fixed at 2048 whatever DataBuf's length. A shorter buffer throws
            ' IndexOutOfRangeException into the Catch.
            For j = 0 To (2048 - 1)
                CheckSum32 += DataBuf(j)
                w.Write(DataBuf(j))
            Next
            ' Each word is added once, in the order it is written, so the loader recomputes the
            ' same total.
            w.Write(CUInt(CheckSum32 And &HFFFFFFFF))
            ' Closing the writer flushes its buffered bytes before the stream is closed.
            w.Close()
            fs.Close()
        Catch ex As Exception
            '---------------------->
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            ' The nested Try stops a failing Close from escaping the handler, so the function
            ' still returns False.
            Try
                If fs IsNot Nothing Then fs.Close()
            Catch
            End Try
            Return False
            '------------------------>
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Reads every configuration page in a fixed order, then runs the InitGet routines. All the
    ''' calls share one Try, so an exception in any call skips every later call, and nothing is
    ''' reported.
    ''' </summary>
    Private Sub GetAllPageCnfgData()
        Try
            GetPageModuleConfig()
            GetPageGensConfig()
            GetPageMainsConfig()
            GetPageEngineConfig()
            GetPageCommConfig()
            GetPageStdInConfig()
            GetPageExtInConfig()
            GetPageStdOutConfig()
            GetPageExtOutConfig()
            GetPageLedOutConfig()
            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()
            '-----------------Init Get All Paramterts By Button
            InitGetCnfgPrgPrm()         '#######################################
            InitGetCnfgElcPrm()         '#######################################
            InitGetCnfgEngPrm()         '#######################################
            InitGetCnfgExtrPrm()        '#######################################
            InitGetCnfgIOPrm()          '#######################################
            InitGetCnfgSnd01Prm()       '#######################################
            InitGetCnfgSnd23Prm()       '#######################################
            InitGetCnfgSnd45Prm()       '#######################################
            InitGetCnfgSnd67Prm()       '#######################################
            InitGetCnfgCommPrm()        '#######################################
            InitGetCnfgSynPrm()         '#######################################
            InitGetCnfgInStr1Prm()      '#######################################
            InitGetCnfgInStr2Prm()      '#######################################
            InitGetCnfgInStr3Prm()      '#######################################
            InitGetCnfgInStr4Prm()      '#######################################
        Catch ex As Exception
            '---------------------->
            If (False) Then
                MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            '------------------------>
        End Try
    End Sub
    ''' <summary>
    ''' Saves the slave address, RS-485 enable flag and baud index from the form into DevConStatus,
    ''' so ResetDevConStatus can put them back.
    ''' </summary>
    Public Sub GetDevConStatus()
        Try
            DevConStatus.SlvAddrs = NumUpDwn_Cnfg_ModBusAdr.Value
            DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
        Catch ex As Exception
            '---------------------->
            If (False) Then
                MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            '------------------------>
        End Try
    End Sub
    ''' <summary>
    ''' Puts the three saved values back in order. An address outside the control's
    ''' Minimum..Maximum, or a baud index the list lacks, makes the assignment throw. The error is
    ''' swallowed and any later controls keep their current values.
    ''' </summary>
    Public Sub ResetDevConStatus()
        Try
            NumUpDwn_Cnfg_ModBusAdr.Value = DevConStatus.SlvAddrs
            ChckBx_Cnfg_Rs485Enb.Checked = DevConStatus.Rs485Enb
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = DevConStatus.Rs485BaudIx
        Catch ex As Exception
            '---------------------->
            If (False) Then
                MsgBox("ResetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            '------------------------>
        End Try
    End Sub
    ''' <summary>
    ''' Runs all fifteen InitSet routines in order and returns the sum of their results, so the
    ''' total does not show which routine contributed. There is no Try here: an exception from any
    ''' routine skips the rest and reaches the caller.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        GetDeviceCnfgAllFrmFile = 0
        GetDeviceCnfgAllFrmFile += InitSetCnfgPrgPrm()        '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgElcPrm()        '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgEngPrm()        '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgExtrPrm()   '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgIOPrm()         '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgSnd01Prm()      '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgSnd23Prm()      '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgSnd45Prm()      '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgSnd67Prm()      '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgCommPrm()       '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgSynPrm()        '#######################################
        GetDeviceCnfgAllFrmFile += InitSetCnfgInStr1Prm()          '###############################
        GetDeviceCnfgAllFrmFile += InitSetCnfgInStr2Prm()          '###############################
        GetDeviceCnfgAllFrmFile += InitSetCnfgInStr3Prm()          '###############################
        GetDeviceCnfgAllFrmFile += InitSetCnfgInStr4Prm()          '###############################
    End Function
    ''' <summary>
    ''' Multiplies by 14.503795 psi per bar; for example, 2 bar gives 29.00759 psi.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            CnvrtBarToPsi = Val * 14.503795
        Catch ex As Exception
            '---------------------->
            If (False) Then
                MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            CnvrtBarToPsi = 0
            '------------------------>
        End Try
    End Function

    ''' <summary>
    ''' Celsius to Fahrenheit: 100 gives 212, and -40 gives -40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            CnvrtCntToFhr = Val * 1.8 + 32
        Catch ex As Exception
            '---------------------->
            If (False) Then
                MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            CnvrtCntToFhr = 0
            '------------------------>
        End Try
    End Function
    ''' <summary>
    ''' Builds the second-unit text for a metric value, formatted to one decimal in the current
    ''' culture. Type 0 with 2.5 gives 36.2594875, shown as 36.3; type 1 with 25 gives 77.0. Type 2
    ''' gives ---, and any other type returns Unit as it was first set.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String
        Dim Unit As String = ""
        Try
            Select Case TypIx
                Case 0    'Pressure
                    Unit = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1    'Temperature
                    Unit = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2    'Percentage
                    Unit = "---"
            End Select
            Return Unit
        Catch ex As Exception
            '---------------------->
            If (False) Then
                MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return "???"
            '------------------------>
        End Try
    End Function
    ''' <summary>
    ''' Returns a new two-element array each call, metric unit first and the second unit at index 1,
    ''' matching the two unit labels of each sensor. Percentage has no second unit, so index 1 is a
    ''' single space; unknown types get --- twice.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Dim Unit(1) As String
        Try
            Select Case TypIx
                Case 0    'Pressure
                    Unit(0) = "Bar" : Unit(1) = "Psi"
                Case 1    'Temperature
                    Unit(0) = "°C" : Unit(1) = "°F"
                Case 2    'Percentage
                    Unit(0) = "%" : Unit(1) = " "
                Case Else
                    Unit(0) = "---" : Unit(1) = "---"
            End Select
            Return Unit
        Catch ex As Exception
            '---------------------->
            If False Then
                MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return {"???", "???"}
            '------------------------>
        End Try
    End Function
    ''' <summary>
    ''' Finds the largest of the 16 entries at index 1 of the last dimension for sensor SndIx. The
    ''' search starts from 0, so the result is never negative. It then raises the result to at least
    ''' the stored minimum plus 3, or to 3 when that minimum is not negative, and adds 10 percent.
    ''' This keeps room for the four offset thresholds. A bad index ends in the Catch and returns 3.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(, ,) As Short, ByVal SndIx As Integer) As Short
        Dim ValIx As Integer = 0
        Dim MaxVal As Short = 0
        Try
            MaxVal = 0 : ValIx = 0
            Do While ValIx <= (16 - 1)
                If (ValBuf(SndIx, ValIx, 1) > MaxVal) Then MaxVal = ValBuf(SndIx, ValIx, 1)
                ValIx += 1
            Loop
            ' Example: a stored minimum of -2 and no positive entries lift MaxVal from 0 to 1. 110
            ' percent of 1 rounds back to 1, so the high-alarm track bar range is exactly 1 to 1.
            If SndMinValBuf(SndIx) < 0 Then
                If (MaxVal < SndMinValBuf(SndIx) + 3) Then MaxVal = SndMinValBuf(SndIx) + 3
            Else
                If (MaxVal < 3) Then MaxVal = 3
            End If
            ' `/` gives a Double that is rounded back to Short. 250 becomes 275 and 3 becomes 3.3,
            ' then 3. A column maximum above 29788 is held at Short.MaxValue.
            MaxVal = Math.Min(110 * MaxVal / 100, Short.MaxValue)
            '-----------------------------------
            Return MaxVal
        Catch ex As Exception
            '---------------------->
            If False Then
                MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 3
            '------------------------>
        End Try

    End Function
    ''' <summary>
    ''' Finds the most negative of the same 16 entries. Any result of zero or above becomes 0, so
    ''' the minimum is never above zero. A negative minimum is widened by 10 percent.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(, ,) As Short, ByVal SndIx As Integer) As Short
        Dim ValIx As Integer = 0
        Dim MinVal As Short = 0
        Try
            MinVal = 0 : ValIx = 0
            Do While ValIx <= (16 - 1)
                If (ValBuf(SndIx, ValIx, 1) < MinVal) Then MinVal = ValBuf(SndIx, ValIx, 1)
                ValIx += 1
            Loop
            If (MinVal >= 0) Then
                MinVal = 0
            Else
                ' The Double result is rounded to Short with banker's rounding: -50 gives -55, and
                ' -15 gives -16.5, then -16. A minimum below -29789 goes past Short.MinValue, so
                ' the conversion throws and the Catch returns 0.
                MinVal = 110 * MinVal / 100
            End If
            '-----------------------------------
            Return MinVal
        Catch ex As Exception
            '---------------------->
            If False Then
                MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
            '------------------------>
        End Try
    End Function
    ''' <summary>
    ''' Passes the single value 255 to all five limit-label setters, so changing ZeroVal changes
    ''' what each of them receives.
    ''' </summary>
    Private Sub InitScndValLbl()
        Dim ZeroVal As Integer = 255
        EngRpmLimLblSet(ZeroVal)
        GensVoltLimLblSet(ZeroVal)
        GensFrqLimLblSet(ZeroVal)
        MainsVoltLimLblSet(ZeroVal)
        MainsFrqLimLblSet(ZeroVal)
    End Sub
End Class
End Namespace
