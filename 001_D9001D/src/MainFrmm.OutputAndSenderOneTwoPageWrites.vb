' Loads stored configuration values into the form's controls for the standard, extension and LED
' output pages and for the first two sender pages. Each output combo box gets the parameter at its
' position through SetCmbBxIndex. Each sender method decodes a packed type register with
' ParseSndData and sets the matching combo boxes. It then copies a 16-row table into
' ModBusRam.SndUsr_Define and from there into that sender's slice of SndTable, calls
' SetMaxValSndCntrl, and resolves the input type with CompareSender. The two sender methods differ
' only in sender index 0 or 1 and in reading the Snd0 or Snd1 fields of CnfgSnd01Prm; both reuse
' ModBusRam.SndUsr_Define as shared scratch.
Imports System.Math
Imports System.IO.Ports
Imports System.Management
Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Each combo box number is its DigOUTParam index plus one, so boxes 01 to 08 take indexes 0 to
    ''' 7.
    ''' </summary>
    Private Sub SetPageStdOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT05, CnfgIOPrm.DigOUTParam(4))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT06, CnfgIOPrm.DigOUTParam(5))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT07, CnfgIOPrm.DigOUTParam(6))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT08, CnfgIOPrm.DigOUTParam(7))

    End Sub
    ''' <summary>
    ''' Continues the same mapping at index 8, so box 09 takes DigOUTParam(8) and box 40 takes
    ''' DigOUTParam(39); together with the standard page this covers indexes 0 to 39 with no gap.
    ''' </summary>
    Private Sub SetPageExtOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT09, CnfgIOPrm.DigOUTParam(8))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT10, CnfgIOPrm.DigOUTParam(9))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT11, CnfgIOPrm.DigOUTParam(10))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT12, CnfgIOPrm.DigOUTParam(11))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT13, CnfgIOPrm.DigOUTParam(12))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT14, CnfgIOPrm.DigOUTParam(13))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT15, CnfgIOPrm.DigOUTParam(14))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT16, CnfgIOPrm.DigOUTParam(15))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT17, CnfgIOPrm.DigOUTParam(16))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT18, CnfgIOPrm.DigOUTParam(17))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT19, CnfgIOPrm.DigOUTParam(18))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT20, CnfgIOPrm.DigOUTParam(19))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT21, CnfgIOPrm.DigOUTParam(20))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT22, CnfgIOPrm.DigOUTParam(21))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT23, CnfgIOPrm.DigOUTParam(22))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT24, CnfgIOPrm.DigOUTParam(23))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT25, CnfgIOPrm.DigOUTParam(24))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT26, CnfgIOPrm.DigOUTParam(25))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT27, CnfgIOPrm.DigOUTParam(26))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT28, CnfgIOPrm.DigOUTParam(27))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT29, CnfgIOPrm.DigOUTParam(28))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT30, CnfgIOPrm.DigOUTParam(29))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT31, CnfgIOPrm.DigOUTParam(30))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT32, CnfgIOPrm.DigOUTParam(31))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT33, CnfgIOPrm.DigOUTParam(32))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT34, CnfgIOPrm.DigOUTParam(33))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT35, CnfgIOPrm.DigOUTParam(34))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT36, CnfgIOPrm.DigOUTParam(35))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT37, CnfgIOPrm.DigOUTParam(36))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT38, CnfgIOPrm.DigOUTParam(37))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT39, CnfgIOPrm.DigOUTParam(38))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT40, CnfgIOPrm.DigOUTParam(39))

    End Sub
    ''' <summary>
    ''' The four LED combo boxes take LEDParam indexes 0 to 3 in order.
    ''' </summary>
    Private Sub SetPageLedOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed01, CnfgIOPrm.LEDParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed02, CnfgIOPrm.LEDParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed03, CnfgIOPrm.LEDParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed04, CnfgIOPrm.LEDParam(3))

    End Sub
    ''' <summary>
    ''' Fills the controls of sender 1 (index 0 in SndTable) from the Snd0 fields of CnfgSnd01Prm.
    ''' </summary>
    Private Sub SetPageSnd1Config()
        Dim i As Integer
        Dim regDat As UShort
        Dim NewStruc As SndTypDataPars

        Dim oLoadFromDb As String
        Dim Temp As Decimal
        Dim NumVal As Short = 0
        Dim ex As Exception
        ' Any exception skips every later step and shows its message, and the remaining fields keep the
        ' values they held before this call.
        Try
            regDat = CnfgSnd01Prm.Snd0TypParam
            ' The single register is split into the type, alarm level, alarm handling and
            ' open-alarm values plus four enable flags, which the steps below consume.
            NewStruc = ParseSndData(regDat)

            SetCmbBxIndex(CmbBx_SndTyp_Snd1, NewStruc.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, NewStruc.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, NewStruc.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, NewStruc.AlarmOpn)

            ' Snd0Table is flat with two entries per row, so row i takes elements 2i and 2i+1; for
            ' example row 3 takes elements 6 and 7.
            For i = 0 To 15 Step +1
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd0Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd0Table(2 * i + 1)
            Next i

            ' The first SndTable index selects the sender, so this slice belongs only to sender 1
            ' and leaves sender 2's rows untouched.
            For i = 0 To 15 Step +1
                SndTable(0, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(0, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next i

            ' Called only after this sender's SndTable rows are filled and before the limit
            ' controls below are clamped against their track bar ranges.
            SetMaxValSndCntrl(0)

            ' Passes 16, the row count the loops above fill, together with the sender-type index
            ' that SetCmbBxIndex has just set, so the sender-type box must be set before this
            ' call. The returned string becomes the selected input type.
            oLoadFromDb = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = oLoadFromDb
            ' The stored name and alarm texts are converted with ChrToStr before they are shown.
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' A flag equal to 1 checks its box, and any other value clears it, so each box is
            ' always written.
            If NewStruc.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd1.Checked = True Else ChckBx_LowAlrmEnb_Snd1.Checked = False
            If NewStruc.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd1.Checked = True Else ChckBx_LowWarnEnb_Snd1.Checked = False
            If NewStruc.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd1.Checked = True Else ChckBx_HighAlrmEnb_Snd1.Checked = False
            If NewStruc.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd1.Checked = True Else ChckBx_HighWarnEnb_Snd1.Checked = False

            Temp = 0
            NumVal = 0

            ' A limit is loaded only when its box is checked, so a disabled limit leaves its track
            ' bar and up-down control with their earlier values. The raw value is clamped to the
            ' track bar's range before assignment, because TrackBar.Value rejects values outside
            ' Minimum..Maximum. The up-down control shows a tenth of the raw value: 253 puts 253
            ' on the track bar and 25.3 in the up-down control, and the division is exact because
            ' Temp is Decimal.
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                NumVal = CnfgSnd01Prm.Snd0LowAlrmLim
                If NumVal > TrckBr_LowAlrm_Snd1.Maximum Then NumVal = TrckBr_LowAlrm_Snd1.Maximum
                If NumVal < TrckBr_LowAlrm_Snd1.Minimum Then NumVal = TrckBr_LowAlrm_Snd1.Minimum
                TrckBr_LowAlrm_Snd1.Value = NumVal
                Temp = NumVal
                NumUpDwn_LowAlrm_Snd1.Value = Temp / 10
            End If
            ' Same clamp and divide-by-ten step, applied to the low warning limit.
            If ChckBx_LowWarnEnb_Snd1.Checked Then
                NumVal = CnfgSnd01Prm.Snd0LowWarnLim
                If NumVal > TrckBr_LowWarn_Snd1.Maximum Then NumVal = TrckBr_LowWarn_Snd1.Maximum
                If NumVal < TrckBr_LowWarn_Snd1.Minimum Then NumVal = TrckBr_LowWarn_Snd1.Minimum
                TrckBr_LowWarn_Snd1.Value = NumVal
                Temp = NumVal
                NumUpDwn_LowWarn_Snd1.Value = Temp / 10
            End If
            ' Same clamp and divide-by-ten step, applied to the high alarm limit.
            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                NumVal = CnfgSnd01Prm.Snd0HighAlrmLim
                If NumVal > TrckBr_HighAlrm_Snd1.Maximum Then NumVal = TrckBr_HighAlrm_Snd1.Maximum
                If NumVal < TrckBr_HighAlrm_Snd1.Minimum Then NumVal = TrckBr_HighAlrm_Snd1.Minimum
                TrckBr_HighAlrm_Snd1.Value = NumVal
                Temp = NumVal
                NumUpDwn_HighAlrm_Snd1.Value = Temp / 10
            End If
            ' Same clamp and divide-by-ten step, applied to the high warning limit.
            If ChckBx_HighWarnEnb_Snd1.Checked Then
                NumVal = CnfgSnd01Prm.Snd0HighWarnLim
                If NumVal > TrckBr_HighWarn_Snd1.Maximum Then NumVal = TrckBr_HighWarn_Snd1.Maximum
                If NumVal < TrckBr_HighWarn_Snd1.Minimum Then NumVal = TrckBr_HighWarn_Snd1.Minimum
                TrckBr_HighWarn_Snd1.Value = NumVal
                Temp = NumVal
                NumUpDwn_HighWarn_Snd1.Value = Temp / 10
            End If
        Catch ex
            ' The method name is prefixed to the message so the failing page can be identified.
            MsgBox("SetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub
    ''' <summary>
    ''' Fills the controls of sender 2 (index 1 in SndTable) from the Snd1 fields, which also sit in
    ''' CnfgSnd01Prm, using the same steps as the sender 1 method.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Dim i As Integer
        Dim regDat As UShort
        Dim NewStruc As SndTypDataPars

        Dim oLoadFromDb As String
        Dim Temp As Decimal
        Dim NumVal As Short = 0
        Dim ex As Exception
        ' As in the sender 1 method, an exception stops all later steps here and leaves the rest
        ' of the controls unchanged.
        Try
            regDat = CnfgSnd01Prm.Snd1TypParam
            NewStruc = ParseSndData(regDat)

            SetCmbBxIndex(CmbBx_SndTyp_Snd2, NewStruc.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, NewStruc.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, NewStruc.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, NewStruc.AlarmOpn)

            ' This overwrites every row that the sender 1 method placed in
            ' ModBusRam.SndUsr_Define, so after both calls it holds sender 2's table.
            For i = 0 To 15 Step +1
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd1Table(2 * i)
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd1Table(2 * i + 1)
            Next i

            ' Writes only slice 1 of SndTable, so sender 1's copy in slice 0 survives even though
            ' the scratch table has been reused.
            For i = 0 To 15 Step +1
                SndTable(1, i, 0) = ModBusRam.SndUsr_Define(i, 0)
                SndTable(1, i, 1) = ModBusRam.SndUsr_Define(i, 1)
            Next i

            ' Uses index 1 so it works on sender 2's SndTable slice, and it runs before the limits
            ' below are clamped.
            SetMaxValSndCntrl(1)

            ' Uses sender index 1 and the sender-type box of sender 2, which SetCmbBxIndex set
            ' earlier in this method.
            oLoadFromDb = CompareSender(listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = oLoadFromDb
            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            If NewStruc.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd2.Checked = True Else ChckBx_LowAlrmEnb_Snd2.Checked = False
            If NewStruc.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd2.Checked = True Else ChckBx_LowWarnEnb_Snd2.Checked = False
            If NewStruc.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd2.Checked = True Else ChckBx_HighAlrmEnb_Snd2.Checked = False
            If NewStruc.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd2.Checked = True Else ChckBx_HighWarnEnb_Snd2.Checked = False

            Temp = 0
            NumVal = 0

            ' Clamped to each track bar's range and divided by ten for the up-down controls in the
            ' same way as for sender 1; limits whose boxes are unchecked are left as they were.
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                NumVal = CnfgSnd01Prm.Snd1LowAlrmLim
                If NumVal > TrckBr_LowAlrm_Snd2.Maximum Then NumVal = TrckBr_LowAlrm_Snd2.Maximum
                If NumVal < TrckBr_LowAlrm_Snd2.Minimum Then NumVal = TrckBr_LowAlrm_Snd2.Minimum
                TrckBr_LowAlrm_Snd2.Value = NumVal
                Temp = NumVal
                NumUpDwn_LowAlrm_Snd2.Value = Temp / 10
            End If
            If ChckBx_LowWarnEnb_Snd2.Checked Then
                NumVal = CnfgSnd01Prm.Snd1LowWarnLim
                If NumVal > TrckBr_LowWarn_Snd2.Maximum Then NumVal = TrckBr_LowWarn_Snd2.Maximum
                If NumVal < TrckBr_LowWarn_Snd2.Minimum Then NumVal = TrckBr_LowWarn_Snd2.Minimum
                TrckBr_LowWarn_Snd2.Value = NumVal
                Temp = NumVal
                NumUpDwn_LowWarn_Snd2.Value = Temp / 10
            End If
            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                NumVal = CnfgSnd01Prm.Snd1HighAlrmLim
                If NumVal > TrckBr_HighAlrm_Snd2.Maximum Then NumVal = TrckBr_HighAlrm_Snd2.Maximum
                If NumVal < TrckBr_HighAlrm_Snd2.Minimum Then NumVal = TrckBr_HighAlrm_Snd2.Minimum
                TrckBr_HighAlrm_Snd2.Value = NumVal
                Temp = NumVal
                NumUpDwn_HighAlrm_Snd2.Value = Temp / 10
            End If
            If ChckBx_HighWarnEnb_Snd2.Checked Then
                NumVal = CnfgSnd01Prm.Snd1HighWarnLim
                If NumVal > TrckBr_HighWarn_Snd2.Maximum Then NumVal = TrckBr_HighWarn_Snd2.Maximum
                If NumVal < TrckBr_HighWarn_Snd2.Minimum Then NumVal = TrckBr_HighWarn_Snd2.Minimum
                TrckBr_HighWarn_Snd2.Value = NumVal
                Temp = NumVal
                NumUpDwn_HighWarn_Snd2.Value = Temp / 10
            End If
        Catch ex
            ' The message names this method, which tells it apart from a failure in the sender 1
            ' method.
            MsgBox("SetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub
#End Region


End Class
End Namespace
