' Copies configuration already held in memory into the controls of the setup pages: function combo
' boxes for the digital and LED outputs, and the full settings of two senders. Each method only
' reads from CnfgIOPrm or CnfgSnd01Prm and writes to controls; nothing is written back to the
' parameters. For each sender, a packed 16-bit type word is decoded with ParseSndData and the
' 16-point table is copied through ModBusRam.SndUsr_Define into one slot of SndTable. The sender
' name is then looked up with CompareSender, and the alarm and warning limits are clamped onto
' track bars and numeric up-downs. ModBusRam.SndUsr_Define is shared, so after both sender methods
' run it holds whichever sender was loaded last.
Imports System.Math
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.ComponentModel.TypeConverter

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading.Thread

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form


#Region "Functions"

    ''' <summary>
    ''' Fills the eight standard output combo boxes, where box n takes DigOUTParam(n - 1), so box 01
    ''' reads index 0 and box 08 reads index 7.
    ''' </summary>
    Private Sub SetPageStdOutConfig()

        ' Get Data for all DigOUT configuration parameters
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
    ''' Fills output combo boxes 09 to 40 from DigOUTParam indices 8 to 39 with the same n - 1
    ''' mapping, except box 20, whose index comes from HarmChnIxMax rather than a literal.
    ''' </summary>
    Private Sub SetPageExtOutConfig()

        ' Get Data for all DigOUT configuration parameters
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
        'Added for D545
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT20, CnfgIOPrm.DigOUTParam(HarmChnIxMax))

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
    ''' Fills the four LED combo boxes from LEDParam indices 0 to 3, again with box n reading index
    ''' n - 1.
    ''' </summary>
    Private Sub SetPageLedOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed01, CnfgIOPrm.LEDParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed02, CnfgIOPrm.LEDParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed03, CnfgIOPrm.LEDParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed04, CnfgIOPrm.LEDParam(3))

    End Sub

    ''' <summary>
    ''' Loads the first sender page. The order of steps matters: type fields are decoded first, then
    ''' the table is copied, then the name is looked up, and the limits come last. The checkboxes
    ''' must be set before the limit blocks because each limit is only loaded when its checkbox is
    ''' checked.
    ''' </summary>
    Private Sub SetPageSnd1Config()

        ' Loop counter for the 16 table rows in both copy loops.
        Dim Index As Integer

        Try

            Dim tmp_decimal As Decimal
            ' Holds one stored limit at a time, in tenths of the displayed unit, while it is
            ' clamped to the range of the matching track bar.
            Dim sndAlrmLim As Short
            Dim SndData As UShort
            Dim SndDataStruct As SndTypDataPars

            Dim CompareSndName As String

            ' Snd0TypParam packs the sender type, alarm level, alarm handling, open-alarm setting
            ' and four enable flags into one UShort, and ParseSndData splits it into the fields of
            ' SndDataStruct.
            SndData = CnfgSnd01Prm.Snd0TypParam
            SndDataStruct = ParseSndData(SndData)

            SetCmbBxIndex(CmbBx_SndTyp_Snd1, SndDataStruct.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, SndDataStruct.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, SndDataStruct.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, SndDataStruct.AlarmOpn)

            ' Snd0Table is a flat list of 32 values stored as 16 pairs. Row Index takes elements
            ' 2*Index and 2*Index+1, so row 3 takes elements 6 and 7.
            For Index = 0 To 15
                ModBusRam.SndUsr_Define(Index, 0) = CnfgSnd01Prm.Snd0Table(2 * Index)
                ModBusRam.SndUsr_Define(Index, 1) = CnfgSnd01Prm.Snd0Table(2 * Index + 1)
            Next Index

            ' Slot 0 of the first dimension of SndTable belongs to sender 1, and SetPageSnd2Config
            ' uses slot 1. Copying from ModBusRam.SndUsr_Define here keeps both in step for this
            ' sender.
            For Index = 0 To 15
                SndTable(0, Index, 0) = ModBusRam.SndUsr_Define(Index, 0)
                SndTable(0, Index, 1) = ModBusRam.SndUsr_Define(Index, 1)
            Next Index

            ' Runs only after slot 0 of SndTable is filled. CmbBx_SndTyp_Snd1 has already been set
            ' above, and this matters because CompareSender next receives its SelectedIndex
            ' together with the row count 16 and the same slot 0.
            SetMaxValSndCntrl(0)

            'First, the correct Sender Name has to be determined
            CompareSndName = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, allSenderTypeDict, allSenderDict)

            'The CmbBx_InpTyp.SelctedItem is set
            CmbBx_InpTyp_Snd1.SelectedItem = CompareSndName

            ' The name and the two alarm text fields are stored as character data and converted
            ' with ChrToStr before display.
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' Each flag is checked only when its decoded value equals exactly 1; any other value
            ' leaves the box unchecked.
            If (SndDataStruct.LoAlrm = 1) Then
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If

            If SndDataStruct.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If

            If (SndDataStruct.HiAlrm = 1) Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If

            If SndDataStruct.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If


            ' Backcalculate into Low Alarm Value to be shown on Slidebar Low Alarm Value
            tmp_decimal = 0
            ' Resets the working limit. When a checkbox is unchecked, its track bar and up-down
            ' are not touched, so they keep whatever values they held before.
            sndAlrmLim = 0

            ' The limit is forced into the track bar range before it is assigned, because a track
            ' bar rejects a Value outside Minimum..Maximum. For example, a stored 1200 with a
            ' Maximum of 1000 becomes 1000.
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                sndAlrmLim = CnfgSnd01Prm.Snd0LowAlrmLim
                ' Slider Max. Value
                If sndAlrmLim > Me.TrckBr_LowAlrm_Snd1.Maximum Then
                    sndAlrmLim = Me.TrckBr_LowAlrm_Snd1.Maximum
                End If
                ' Slider Min. Value
                If sndAlrmLim < Me.TrckBr_LowAlrm_Snd1.Minimum Then
                    sndAlrmLim = Me.TrckBr_LowAlrm_Snd1.Minimum
                End If
                ' Slider Value & NumUpDwn Value
                Me.TrckBr_LowAlrm_Snd1.Value = sndAlrmLim
                ' The up-down shows the same clamped value divided by 10: 253 on the track bar
                ' appears as 25.3, and a clamped 1000 appears as 100.0.
                tmp_decimal = New Decimal(sndAlrmLim)
                NumUpDwn_LowAlrm_Snd1.Value = tmp_decimal / 10
            End If

            ' Backcalculate into Low Warning Value to be shown on Slidebar Low Warning Value
            If ChckBx_LowWarnEnb_Snd1.Checked Then
                ' Same clamp-then-divide steps for the low warning limit. The working variable is
                ' reused, so the result from the block above is overwritten here.
                sndAlrmLim = CnfgSnd01Prm.Snd0LowWarnLim
                ' Slider Max. Value
                If sndAlrmLim > Me.TrckBr_LowWarn_Snd1.Maximum Then
                    sndAlrmLim = Me.TrckBr_LowWarn_Snd1.Maximum
                End If
                ' Slider Min. Value
                If sndAlrmLim < Me.TrckBr_LowWarn_Snd1.Minimum Then
                    sndAlrmLim = Me.TrckBr_LowWarn_Snd1.Minimum
                End If
                ' Slider Value & NumUpDwn Value
                Me.TrckBr_LowWarn_Snd1.Value = sndAlrmLim
                tmp_decimal = New Decimal(sndAlrmLim)
                NumUpDwn_LowWarn_Snd1.Value = tmp_decimal / 10

            End If

            ' Backcalculate into High Alarm Value to be shown on Slidebar High Alarm Value
            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                ' Same steps for the high alarm limit, clamped to the range of its own track bar.
                sndAlrmLim = CnfgSnd01Prm.Snd0HighAlrmLim
                ' Slider Max. Value
                If sndAlrmLim > Me.TrckBr_HighAlrm_Snd1.Maximum Then
                    sndAlrmLim = Me.TrckBr_HighAlrm_Snd1.Maximum
                End If
                ' Slider Min. Value
                If sndAlrmLim < Me.TrckBr_HighAlrm_Snd1.Minimum Then
                    sndAlrmLim = Me.TrckBr_HighAlrm_Snd1.Minimum
                End If
                ' Slider Value & NumUpDwn Value
                Me.TrckBr_HighAlrm_Snd1.Value = sndAlrmLim
                tmp_decimal = New Decimal(sndAlrmLim)
                NumUpDwn_HighAlrm_Snd1.Value = tmp_decimal / 10

            End If

            ' Backcalculate into High Warning Value to be shown on Slidebar High Warning Value
            If ChckBx_HighWarnEnb_Snd1.Checked Then
                ' Same steps for the high warning limit. A value of -50 below a Minimum of 0 is
                ' raised to 0 and shown as 0.
                sndAlrmLim = CnfgSnd01Prm.Snd0HighWarnLim
                ' Slider Max. Value
                If sndAlrmLim > Me.TrckBr_HighWarn_Snd1.Maximum Then
                    sndAlrmLim = Me.TrckBr_HighWarn_Snd1.Maximum
                End If
                ' Slider Min. Value
                If sndAlrmLim < Me.TrckBr_HighWarn_Snd1.Minimum Then
                    sndAlrmLim = Me.TrckBr_HighWarn_Snd1.Minimum
                End If
                ' Slider Value & NumUpDwn Value
                Me.TrckBr_HighWarn_Snd1.Value = sndAlrmLim
                tmp_decimal = New Decimal(sndAlrmLim)
                NumUpDwn_HighWarn_Snd1.Value = tmp_decimal / 10

            End If

        Catch ex As Exception
            ' Any exception in the steps above ends the method with a message box. Controls that
            ' were already set keep their new values, and those after the failing step keep their
            ' old values.
            MsgBox("SetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the second sender page with the same steps as SetPageSnd1Config. The differences are
    ''' that it reads the Snd1 fields of CnfgSnd01Prm, writes slot 1 of SndTable, and passes 1 to
    ''' SetMaxValSndCntrl and CompareSender.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Dim Index As Integer

        Try

            Dim tmp_decimal As Decimal
            Dim sndAlrmLim As Short
            Dim SndData As UShort
            Dim SndDataStruct As SndTypDataPars

            Dim CompareSndName As String

            ' Snd1TypParam has the same packed layout as Snd0TypParam, so the same ParseSndData
            ' call decodes it.
            SndData = CnfgSnd01Prm.Snd1TypParam
            SndDataStruct = ParseSndData(SndData)

            SetCmbBxIndex(CmbBx_SndTyp_Snd2, SndDataStruct.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, SndDataStruct.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, SndDataStruct.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, SndDataStruct.AlarmOpn)


            ' Overwrites the shared ModBusRam.SndUsr_Define rows that SetPageSnd1Config filled, so
            ' afterwards they hold sender 2's pairs, where row Index takes elements 2*Index and
            ' 2*Index+1.
            For Index = 0 To 15
                ModBusRam.SndUsr_Define(Index, 0) = CnfgSnd01Prm.Snd1Table(2 * Index)
                ModBusRam.SndUsr_Define(Index, 1) = CnfgSnd01Prm.Snd1Table(2 * Index + 1)
            Next Index

            ' Slot 1 of SndTable keeps sender 2's table apart from sender 1's table in slot 0.
            For Index = 0 To 15
                SndTable(1, Index, 0) = ModBusRam.SndUsr_Define(Index, 0)
                SndTable(1, Index, 1) = ModBusRam.SndUsr_Define(Index, 1)
            Next Index

            ' Called only after slot 1 is filled and after CmbBx_SndTyp_Snd2 is set, since the
            ' following CompareSender call takes that box's SelectedIndex.
            SetMaxValSndCntrl(1)

            'First, the correct Sender Name has to be determined
            CompareSndName = CompareSender(listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, allSenderTypeDict, allSenderDict)

            'The CmbBx_InpTyp.SelctedItem is set
            CmbBx_InpTyp_Snd2.SelectedItem = CompareSndName

            ' The name and the two alarm text fields are converted from stored characters with
            ' ChrToStr, as for sender 1.
            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)
            ' As for sender 1, a flag counts as enabled only when its decoded value is exactly 1.
            If (SndDataStruct.LoAlrm = 1) Then
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If
            If (SndDataStruct.LoWarn = 1) Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If
            If (SndDataStruct.HiAlrm = 1) Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If
            If (SndDataStruct.HiWarn = 1) Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If


            ' Backcalculate into Low Alarm Value to be shown on Slidebar Low Alarm Value
            tmp_decimal = 0
            ' Unchecked limits leave their controls unchanged, so values from an earlier load can
            ' remain visible.
            sndAlrmLim = 0

            ' Clamps the stored low alarm limit to the track bar range, then shows it divided by
            ' 10; for example, 75 is shown as 7.5.
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                sndAlrmLim = CnfgSnd01Prm.Snd1LowAlrmLim
                ' Slider Max. Value
                If sndAlrmLim > Me.TrckBr_LowAlrm_Snd2.Maximum Then
                    sndAlrmLim = Me.TrckBr_LowAlrm_Snd2.Maximum
                End If
                ' Slider Min. Value
                If sndAlrmLim < Me.TrckBr_LowAlrm_Snd2.Minimum Then
                    sndAlrmLim = Me.TrckBr_LowAlrm_Snd2.Minimum
                End If
                ' Slider Value & NumUpDwn Value
                Me.TrckBr_LowAlrm_Snd2.Value = sndAlrmLim
                tmp_decimal = New Decimal(sndAlrmLim)
                NumUpDwn_LowAlrm_Snd2.Value = tmp_decimal / 10
            End If


            ' Backcalculate into Low Warning Value to be shown on Slidebar Low Warning Value
            If ChckBx_LowWarnEnb_Snd2.Checked Then
                ' Low warning limit, handled with the same clamp and divide-by-10 steps.
                sndAlrmLim = CnfgSnd01Prm.Snd1LowWarnLim
                ' Slider Max. Value
                If sndAlrmLim > Me.TrckBr_LowWarn_Snd2.Maximum Then
                    sndAlrmLim = Me.TrckBr_LowWarn_Snd2.Maximum
                End If
                ' Slider Min. Value
                If sndAlrmLim < Me.TrckBr_LowWarn_Snd2.Minimum Then
                    sndAlrmLim = Me.TrckBr_LowWarn_Snd2.Minimum
                End If
                ' Slider Value & NumUpDwn Value
                Me.TrckBr_LowWarn_Snd2.Value = sndAlrmLim
                tmp_decimal = New Decimal(sndAlrmLim)
                NumUpDwn_LowWarn_Snd2.Value = tmp_decimal / 10

            End If

            ' Backcalculate into High Alarm Value to be shown on Slidebar High Alarm Value
            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                ' High alarm limit, handled with the same clamp and divide-by-10 steps.
                sndAlrmLim = CnfgSnd01Prm.Snd1HighAlrmLim
                ' Slider Max. Value
                If sndAlrmLim > Me.TrckBr_HighAlrm_Snd2.Maximum Then
                    sndAlrmLim = Me.TrckBr_HighAlrm_Snd2.Maximum
                End If
                ' Slider Min. Value
                If sndAlrmLim < Me.TrckBr_HighAlrm_Snd2.Minimum Then
                    sndAlrmLim = Me.TrckBr_HighAlrm_Snd2.Minimum
                End If
                ' Slider Value & NumUpDwn Value
                Me.TrckBr_HighAlrm_Snd2.Value = sndAlrmLim
                tmp_decimal = New Decimal(sndAlrmLim)
                NumUpDwn_HighAlrm_Snd2.Value = tmp_decimal / 10

            End If

            ' Backcalculate into High Warning Value to be shown on Slidebar High Warning Value
            If ChckBx_HighWarnEnb_Snd2.Checked Then
                ' High warning limit, handled with the same clamp and divide-by-10 steps.
                sndAlrmLim = CnfgSnd01Prm.Snd1HighWarnLim
                ' Slider Max. Value
                If sndAlrmLim > Me.TrckBr_HighWarn_Snd2.Maximum Then
                    sndAlrmLim = Me.TrckBr_HighWarn_Snd2.Maximum
                End If
                ' Slider Min. Value
                If sndAlrmLim < Me.TrckBr_HighWarn_Snd2.Minimum Then
                    sndAlrmLim = Me.TrckBr_HighWarn_Snd2.Minimum
                End If
                ' Slider Value & NumUpDwn Value
                Me.TrckBr_HighWarn_Snd2.Value = sndAlrmLim
                tmp_decimal = New Decimal(sndAlrmLim)
                NumUpDwn_HighWarn_Snd2.Value = tmp_decimal / 10

            End If

        Catch ex As Exception
            ' Failures are reported under this method's name rather than passed to the caller, and
            ' any controls set before the failure keep their new values.
            MsgBox("SetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub


#End Region


End Class
End Namespace
