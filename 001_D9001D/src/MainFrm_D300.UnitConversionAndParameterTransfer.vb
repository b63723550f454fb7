' Moves device configuration between the form's controls and the parameter routines, then supplies
' the unit conversions, chart scaling and derived labels used on the configuration pages. The
' getters and setters are called in fixed sequences, and each sequence's results depend on the
' shared form controls. Parameter files hold three header words in PrmTypInfo, a block of UInt16
' data words and a trailing UInt32 sum of every word. PrmtrsSaveToPrm writes this layout and
' PrmtrsLoadToPrm reads and checks it. The maximum and minimum helpers pad the extremes of a
' reading buffer with headroom, using the lower floor kept in SndMinValBuf.
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-index lower value read by MaxValFnc to set a floor for the upper limit. It must hold at
    ''' least SndIx+1 entries, or MaxValFnc falls back to 3.
    ''' </summary>
    Public SndMinValBuf() As Int16

    ''' <summary>
    ''' Runs the page getters first and then every InitGetCnfg routine, in this fixed order.
    ''' </summary>
    Private Sub GetAllPageCnfgData()
        Try
            GetPageModuleConfig()
            GetPageGensConfig()
            GetPageMainsConfig()
            GetPageEngineConfig()
            GetPageCommConfig()
            GetPageStdInConfig()
            GetPageStdOutConfig()
            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()
            InitGetCnfgPrgPrm()
            InitGetCnfgElcPrm()
            InitGetCnfgEngPrm()
            InitGetCnfgExtrPrm()
            InitGetCnfgIOPrm()
            InitGetCnfgSnd01Prm()
            InitGetCnfgSnd23Prm()
            InitGetCnfgSnd45Prm()
            InitGetCnfgSnd67Prm()
            InitGetCnfgCommPrm()
            InitGetCnfgSynPrm()
            InitGetCnfgInStr1Prm()
            InitGetCnfgInStr2Prm()
            InitGetCnfgInStr3Prm()
            InitGetCnfgInStr4Prm()
        Catch ex As Exception
            ' The condition is constant False, so no message is ever shown. An exception in any
            ' call silently skips every call after it.
            If False Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub GetDevConStatus()
        Try
            ' NumericUpDown.Value is Decimal and is converted implicitly into the DevConStatus
            ' fields.
            DevConStatus.SlvAddrs = NumUpDwn_Cnfg_ModBusAdr.Value
            DevConStatus.MbTcpPort = NumUpDwn_Cnfg_ModBusTcpPort.Value
        Catch ex As Exception
            If False Then MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub ResetDevConStatus()
        Try
            ' Setting Value outside the control's Minimum/Maximum raises
            ' ArgumentOutOfRangeException. It is caught silently, so the port line is then skipped
            ' as well.
            NumUpDwn_Cnfg_ModBusAdr.Value = DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = DevConStatus.MbTcpPort
        Catch ex As Exception
            If False Then MsgBox("ResetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the fifteen InitSetCnfg routines in order and adds up their integer results. There is
    ''' no Try here, so an exception from any routine reaches the caller and the later routines are
    ''' not run.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        Dim RetrnSts As Integer = 0

        ' Program configuration menu parameters '
        RetrnSts += InitSetCnfgPrgPrm()
        ' Electrical configuration menu parameters '
        RetrnSts += InitSetCnfgElcPrm()
        ' Engine Configur menu parameters '
        RetrnSts += InitSetCnfgEngPrm()
        ' Extrenal Configur menu parameters '
        RetrnSts += InitSetCnfgExtrPrm()
        ' Inp/Out Configur menu parameters '
        RetrnSts += InitSetCnfgIOPrm()
        ' Send 1.2 menu parameters '
        RetrnSts += InitSetCnfgSnd01Prm()
        ' Send 2.3 menu parameters '
        RetrnSts += InitSetCnfgSnd23Prm()
        ' Send 4.5 menu parameters '
        RetrnSts += InitSetCnfgSnd45Prm()
        ' Send 6.7 menu parameters '
        RetrnSts += InitSetCnfgSnd67Prm()
        ' Communication Configur menu parameters '
        RetrnSts += InitSetCnfgCommPrm()
        ' Syncronisaton Configur menu parameters '
        RetrnSts += InitSetCnfgSynPrm()
        ' Input Stream 1 parameters '
        RetrnSts += InitSetCnfgInStr1Prm()
        ' Input Stream 2 parameters '
        RetrnSts += InitSetCnfgInStr2Prm()
        ' Input Stream 3 parameters '
        RetrnSts += InitSetCnfgInStr3Prm()
        ' Input Stream 4 parameters '
        RetrnSts += InitSetCnfgInStr4Prm()

        ' A sum cannot show which routine returned a nonzero value, only that the total differs
        ' from zero.
        Return RetrnSts
    End Function

    ''' <summary>
    ''' Scales bar to psi with a fixed factor. For example, 2 bar gives 29.00759.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            Dim Rvalue As Double = Val * 14.503795
            Return Rvalue

        Catch ex As Exception
            If False Then MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0.0
        End Try
    End Function

    ''' <summary>
    ''' Celsius-to-Fahrenheit formula. For example, 100 gives 212 and -40 gives -40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            Dim Rvalue As Double = Val * 1.8 + 32
            Return Rvalue

        Catch ex As Exception
            If False Then MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0.0
        End Try
    End Function

    ''' <summary>
    ''' Turns a value in the primary unit into text in the secondary unit shown by
    ''' SetUnitLblStr(TypIx)(1).
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, _
                                          ByVal TypIx As Integer) As String
        Try
            Dim Rstr As String = ""
            ' There is no Case Else, so a TypIx other than 0, 1 or 2 returns an empty string. For
            ' example, TypIx 0 with 2 bar gives "29.0", and TypIx 1 with 25 gives "77.0".
            Select Case TypIx
                Case 0 ' os pressure '
                    Rstr = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1 ' Otpt-1 Thermocpl Degree '
                    Rstr = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2 ' remaining combustion '
                    Rstr = "---"
            End Select
            Return Rstr

        Catch ex As Exception
            If False Then MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return "???"
        End Try
    End Function

    ''' <summary>
    ''' Returns a pair of unit labels. Index 0 is the unit of the stored value and index 1 is the
    ''' unit produced by CnvrtUnitToUnitStr for the same TypIx.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Try
            ' Rstr(1) declares two elements, indexes 0 and 1.
            Dim Rstr(1) As String
            Select Case TypIx
                Case 0 ' os pressure '
                    Rstr(0) = "Bar"
                    Rstr(1) = "Psi"
                Case 1 ' Otpt-1 Thermocpl Degree '
                    Rstr(0) = "°C"
                    Rstr(1) = "°F"
                Case 2 ' remaining combustion '
                    Rstr(0) = "%"
                    Rstr(1) = " "
                ' Unknown types get "---" in both slots, whereas CnvrtUnitToUnitStr returns an
                ' empty string for them.
                Case Else
                    Rstr(0) = "---"
                    Rstr(1) = "---"
            End Select
            Return Rstr

        Catch ex As Exception
            If False Then MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Dim Rstr(1) As String
            Rstr(0) = "???"
            Rstr(1) = "???"
            Return Rstr
        End Try
    End Function

    ''' <summary>
    ''' Upper axis limit for one SndIx. It scans the 16 entries ValBuf(SndIx, 0..15, 1); only the
    ''' third index 1 is read.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Int16, _
                              ByVal SndIx As Integer) As Int16
        Try
            Dim ix As Integer
            Dim max As Int16
            ' Starting at zero means that all-negative readings still give a maximum of at least
            ' 0.
            max = 0
            For ix = 0 To 15
                If ValBuf(SndIx, ix, 1) > max Then
                    max = ValBuf(SndIx, ix, 1)
                End If
            Next
            ' Because max is already at least 0, a negative minimum raises it only when the
            ' minimum is -1 or -2. For example, with a minimum of -2 and no positive readings, max
            ' becomes 1 and then stays 1 after the 10% step.
            If SndMinValBuf(SndIx) < 0 Then
                If max < SndMinValBuf(SndIx) + 3 Then
                    max = SndMinValBuf(SndIx) + 3
                End If
            Else
                If max < 3 Then
                    max = 3
                End If
            End If
            ' Adds 10% headroom. The Double result is rounded into Int16, e.g. 200 gives 220 and 5
            ' gives 6. Values above 29788 are held at Int16's largest value.
            max = Math.Min(110 * max / 100, Short.MaxValue)
            Return max

        Catch ex As Exception
            If False Then MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Used when SndIx is out of range or SndMinValBuf is not set.
            Return 3
        End Try
    End Function

    ''' <summary>
    ''' Lower axis limit for one SndIx, found over the same 16 entries as MaxValFnc.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Int16, _
                              ByVal SndIx As Integer) As Int16
        Try
            Dim ix As Integer
            Dim min As Int16
            min = 0
            For ix = 0 To 15
                If ValBuf(SndIx, ix, 1) < min Then
                    min = ValBuf(SndIx, ix, 1)
                End If
            Next
            ' Any non-negative set of readings pins the lower limit at zero.
            If min >= 0 Then
                min = 0
            Else
                ' Widens the limit by 10% away from zero. For example, -50 gives -55, and -5 gives
                ' -5.5, which rounds to -6. Readings below -29788 overflow the Int16 conversion
                ' and end in the Catch, which returns 0.
                min = 110 * min / 100
            End If
            Return min

        Catch ex As Exception
            If False Then MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Selector 255 makes EngRpmLimLblSet refresh all four rows at once. The same selector is
    ''' passed to the four voltage and frequency label setters.
    ''' </summary>
    Private Sub InitScndValLbl()
        Dim IsInit As Integer = 255
        EngRpmLimLblSet(IsInit)
        GensVoltLimLblSet(IsInit)
        GensFrqLimLblSet(IsInit)
        MainsVoltLimLblSet(IsInit)
        MainsFrqLimLblSet(IsInit)
    End Sub

    ''' <summary>
    ''' Shows each RPM limit, which is entered as a percentage, as absolute RPM for the three
    ''' nominal sets.
    ''' </summary>
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)
        Dim NomVltBuf() As Decimal
        Dim NomFrqBuf() As Decimal
        Dim NomRpmBuf() As Decimal

        NomVltBuf = NomValSet(0)
        NomFrqBuf = NomValSet(1)
        NomRpmBuf = NomValSet(2)

        ' Element 2 of each NomValSet result is the RPM control for that set. So RpmVal, RpmVal1
        ' and RpmVal2 are the RPMs of sets 1, 2 and 3, despite the buffer names.
        Dim RpmVal As Decimal = NomVltBuf(2)
        Dim RpmVal1 As Decimal = NomFrqBuf(2)
        Dim RpmVal2 As Decimal = NomRpmBuf(2)

        Dim dVal As Decimal
        ' Rows 0 to 3 refresh a single limit, 255 refreshes all four, and any other value changes
        ' nothing. Each label is nominal × (1 + percent/100), rounded to a whole number. For
        ' example, 1500 rpm with -10 shows 1350.
        Select Case RowIx
            Case 0
                dVal = RpmVal + (RpmVal * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal1 + (RpmVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal2 + (RpmVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", dVal)

            Case 1
                dVal = RpmVal + (RpmVal * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal1 + (RpmVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal2 + (RpmVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", dVal)

            Case 2
                dVal = RpmVal + (RpmVal * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal1 + (RpmVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal2 + (RpmVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", dVal)

            Case 3
                dVal = RpmVal + (RpmVal * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal1 + (RpmVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal2 + (RpmVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", dVal)

            Case 255
                dVal = RpmVal + (RpmVal * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal1 + (RpmVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal2 + (RpmVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal + (RpmVal * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal1 + (RpmVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal2 + (RpmVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal + (RpmVal * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal1 + (RpmVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal2 + (RpmVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal + (RpmVal * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal1 + (RpmVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", dVal)
                dVal = RpmVal2 + (RpmVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100) ' conversion value '
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", dVal)
        End Select
    End Sub

    ''' <summary>
    ''' Copies the raw voltage parameters into their labels, then shows each one multiplied by the
    ''' transformer ratio control.
    ''' </summary>
    Private Sub RfrshDisplydVal()
        Dim dVal As Decimal = 0.0
        dVal = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", dVal)
        dVal = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", dVal)
        dVal = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", dVal)
        dVal = NumUpDwn_Cnfg_GnVltHys.Value
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", dVal)
        dVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", dVal)
        ' displayedvlues
        dVal = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", dVal)
        dVal = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", dVal)
        dVal = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", dVal)
        dVal = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", dVal)
    End Sub

    ''' <summary>
    ''' Returns voltage, frequency and RPM, in that order, for nominal set Slct+1.
    ''' </summary>
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()
        ' The array has three elements. For a Slct other than 0 to 2 they stay at their default of
        ' zero.
        Dim rBuf(2) As Decimal

        Select Case Slct
            Case 0
                rBuf(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                rBuf(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                rBuf(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                rBuf(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                rBuf(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                rBuf(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                rBuf(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                rBuf(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                rBuf(2) = NumUpDwn_Cnfg_Rpm3.Value

        End Select

        Return rBuf
    End Function

    ''' <summary>
    ''' Reads a parameter file into PrmTypInfo and DataBuf. It returns True only when the stored
    ''' UInt32 equals the sum of every word read.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, _
                                ByRef DataBuf() As UInt16) As Boolean
        Dim flagHeader As Boolean = False
        Try
            Using stream As FileStream = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim binReader As BinaryReader = New BinaryReader(stream)
            Dim checkSum As Integer = 0
            Dim dataRdd As UInt16 = 0
            Dim lastData As Integer = 0
            ' Half of this value is the number of data words read. DataBuf must have at least that
            ' many entries, or the loop fails into the Catch.
            Dim checkLenght As Integer = getPrmFileLength(stream.Length)

            ' Files shorter than 3844 bytes are rejected before anything is read.
            If stream.Length >= 3844 Then 'full large full file '
                For ix As Integer = 0 To 2
                    dataRdd = binReader.ReadUInt16()
                    checkSum += dataRdd
                    PrmTypInfo(ix) = dataRdd
                Next
                ' The header words are counted in the checksum too, so the sum covers everything
                ' before the trailing UInt32.
                For ix As Integer = 0 To (checkLenght / 2) - 1
                    dataRdd = binReader.ReadUInt16()
                    checkSum += dataRdd
                    DataBuf(ix) = dataRdd
                Next
                ' The sum is a non-negative Integer here, so converting it to UInt32 keeps its
                ' value.
                If binReader.ReadUInt32() = Convert.ToUInt32(checkSum And &HFFFFFFFF) Then
                    flagHeader = True
                Else
                    flagHeader = False
                    ' On a mismatch only the header is cleared. DataBuf still holds the words
                    ' already read from the file.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else ' file is smaller than it shold '
                flagHeader = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
            binReader.Close()
            stream.Close()
            End Using
        Catch ex As Exception
            ' Open and read errors, including a file that ends early, show a message and clear the
            ' header.
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try
        Return flagHeader
    End Function

    ''' <summary>
    ''' Writes the layout that PrmtrsLoadToPrm reads: the header values, DataBuf(0..2047), then the
    ''' UInt32 sum of all of them.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, _
                                ByRef DataBuf() As UInt16) As Boolean
        Try
            ' FileMode.Create replaces any existing file of that name.
            Using stream As New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim binWriter As New BinaryWriter(stream)
            Dim checkSum As Integer = 0

            For ix As Integer = 0 To 2
                checkSum += PrmTypInfo(ix)
                binWriter.Write(PrmTypInfo(ix))
            Next
            ' Exactly 2048 words are written, so DataBuf must hold at least that many. For a
            ' shorter array the exception is caught and the method returns False.
            For ix As Integer = 0 To 2047
                checkSum += DataBuf(ix)
                binWriter.Write(DataBuf(ix))
            Next
            ' The 2051 values cannot exceed the Integer range, so the sum converts to UInt32
            ' without loss.
            binWriter.Write(Convert.ToUInt32(checkSum And &HFFFFFFFF))

            binWriter.Close()
            stream.Close()
            End Using

        Catch ex As Exception
            ' Any write failure is shown as a message and reported as False, which can leave a
            ' truncated file behind.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

End Class
End Namespace
