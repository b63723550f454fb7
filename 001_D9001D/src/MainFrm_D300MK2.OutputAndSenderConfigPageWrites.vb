' Loads stored configuration into the controls of this form's output and sender configuration
' pages. Digital output combo boxes are set from fixed slots of CnfgIOPrm.DigOUTParam. Each sender
' page first unpacks a packed type word with ParseSndData and copies 16 stored point pairs into
' ModBusRam.SndUsr_Define. It then copies them into its own slice of the shared SndTable and calls
' SetMaxValSndCntrl and CompareSender. Finally it fills the name, text and limit controls.
' Rfrsh_Snd1_ValLbl later rebuilds sender 1's unit and value labels from the limit up-down values
' that these loaders set.
Imports System
Imports System.IO.Ports
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.PowerPacks
Imports <xmlns:ns="Config_DMS.xsd">

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the first four output parameters, slots 0 to 3 of DigOUTParam, into the four standard
    ''' output combo boxes, one slot per box.
    ''' </summary>
    Private Sub SetPageStdOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))
    End Sub

    ''' <summary>
    ''' Maps DigOUTParam slots 8 to 39 to the extended output combo boxes; slots 4 to 7 are not read
    ''' here. The mapping is by position, not by the number in the control name: DigOUT37 takes slot
    ''' 16 and DigOUT38 takes slot 25.
    ''' </summary>
    Private Sub SetPageExtOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT07, CnfgIOPrm.DigOUTParam(8))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT8, CnfgIOPrm.DigOUTParam(9))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT9, CnfgIOPrm.DigOUTParam(10))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT10, CnfgIOPrm.DigOUTParam(11))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT11, CnfgIOPrm.DigOUTParam(12))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT12, CnfgIOPrm.DigOUTParam(13))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT13, CnfgIOPrm.DigOUTParam(14))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT14, CnfgIOPrm.DigOUTParam(15))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT37, CnfgIOPrm.DigOUTParam(16))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT15, CnfgIOPrm.DigOUTParam(17))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT16, CnfgIOPrm.DigOUTParam(18))
        ' This slot index comes from HarmChnIxMax, not a literal, so changing that value changes
        ' which parameter this box shows.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT17, CnfgIOPrm.DigOUTParam(HarmChnIxMax))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT18, CnfgIOPrm.DigOUTParam(20))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT19, CnfgIOPrm.DigOUTParam(21))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT20, CnfgIOPrm.DigOUTParam(22))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT21, CnfgIOPrm.DigOUTParam(23))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT22, CnfgIOPrm.DigOUTParam(24))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT38, CnfgIOPrm.DigOUTParam(25))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT23, CnfgIOPrm.DigOUTParam(26))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT24, CnfgIOPrm.DigOUTParam(27))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT25, CnfgIOPrm.DigOUTParam(28))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT26, CnfgIOPrm.DigOUTParam(29))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT27, CnfgIOPrm.DigOUTParam(30))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT28, CnfgIOPrm.DigOUTParam(31))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT29, CnfgIOPrm.DigOUTParam(32))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT30, CnfgIOPrm.DigOUTParam(33))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT31, CnfgIOPrm.DigOUTParam(34))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT32, CnfgIOPrm.DigOUTParam(35))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT33, CnfgIOPrm.DigOUTParam(36))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT34, CnfgIOPrm.DigOUTParam(37))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT35, CnfgIOPrm.DigOUTParam(38))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT36, CnfgIOPrm.DigOUTParam(39))
    End Sub

    ''' <summary>
    ''' Fills the sender 1 page from the Snd0 fields of CnfgSnd01Prm, using slice 0 of SndTable.
    ''' </summary>
    Private Sub SetPageSnd1Config()
        Dim SndIx As Integer
        Dim SndTypData As UShort
        Dim SndTypPars As SndTypDataPars
        Dim SndTyp As String
        Dim TrackLimit As Decimal
        Dim SndLimit As Short

        ' Any exception stops the remaining steps. Controls set before the failure keep their new
        ' values, and the message box appears only when EnbDbgMsgOut is True.
        Try
            SndTypData = CnfgSnd01Prm.Snd0TypParam
            ' The single UShort type word holds the sender type, alarm level, alarm handling,
            ' open-alarm setting and the four limit enable flags. They are read out once here and
            ' used throughout the method.
            SndTypPars = ParseSndData(SndTypData)
            ' Set before CompareSender below, which reads this combo's SelectedIndex, so this line
            ' must stay ahead of that call.
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, SndTypPars.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, SndTypPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, SndTypPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, SndTypPars.AlarmOpn)
            ' The flat stored table interleaves 16 pairs. Point i occupies elements 2*i and 2*i+1,
            ' so point 3 comes from Snd0Table(6) and Snd0Table(7). ModBusRam.SndUsr_Define is
            ' shared by all three sender loaders, so it holds only the table of the page loaded
            ' last.
            For SndIx = 0 To 15
                ModBusRam.SndUsr_Define(SndIx, 0) = CnfgSnd01Prm.Snd0Table(2 * SndIx)
                ModBusRam.SndUsr_Define(SndIx, 1) = CnfgSnd01Prm.Snd0Table(2 * SndIx + 1)
            Next
            ' Copies from SndUsr_Define, so it must run after the loop above. The first SndTable
            ' index, 0, selects sender 1.
            For SndIx = 0 To 15
                SndTable(0, SndIx, 0) = ModBusRam.SndUsr_Define(SndIx, 0)
                SndTable(0, SndIx, 1) = ModBusRam.SndUsr_Define(SndIx, 1)
            Next
            ' Runs after slice 0 of SndTable is filled and before the limit values below are
            ' clamped to the trackbar ranges.
            SetMaxValSndCntrl(0)
            ' Passes the point count 16, the whole SndTable with sender index 0 and the type index
            ' chosen above, plus the sender dictionaries. The returned string is used as the
            ' input-type combo's selected item.
            SndTyp = CompareSender(listOfSenderValuesDict,
                                   16,
                                   SndTable,
                                   0,
                                   CmbBx_SndTyp_Snd1.SelectedIndex,
                                   allSenderTypeDict,
                                   allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = SndTyp
            ' ChrToStr turns the stored character data for the name and the two alarm texts into
            ' strings for the masked text boxes.
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)
            ' Only a flag value of exactly 1 checks a box; any other value leaves it unchecked.
            ' The limit blocks below test these check boxes, not the flags, so these four
            ' assignments must come first.
            If SndTypPars.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If
            If SndTypPars.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If
            If SndTypPars.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If
            If SndTypPars.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If
            ' Both work values start at zero. A limit whose box is unchecked leaves its trackbar
            ' and up-down at whatever they held before.
            TrackLimit = CDec(0)
            SndLimit = CShort(0)

            ' Limits are stored as whole numbers on the trackbar scale and shown in the up-down at
            ' one tenth. For example, a stored 1234 with a trackbar Maximum of 1000 is clamped to
            ' 1000 and shows 100.0, and a stored -55 inside the range shows -5.5.
            If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                SndLimit = CnfgSnd01Prm.Snd0LowAlrmLim
                If SndLimit > TrckBr_LowAlrm_Snd1.Maximum Then SndLimit = TrckBr_LowAlrm_Snd1.Maximum
                If SndLimit < TrckBr_LowAlrm_Snd1.Minimum Then SndLimit = TrckBr_LowAlrm_Snd1.Minimum
                ' TrackBar.Value throws for a value outside Minimum..Maximum, so the clamp must
                ' come before this assignment.
                TrckBr_LowAlrm_Snd1.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                ' NumericUpDown.Value also throws when outside its own range. The Catch then skips
                ' every limit after this one.
                NumUpDwn_LowAlrm_Snd1.Value = TrackLimit / CDec(10)
            End If
            ' Same clamp and scaling for the low warning limit, against its own trackbar range.
            If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                SndLimit = CnfgSnd01Prm.Snd0LowWarnLim
                If SndLimit > TrckBr_LowWarn_Snd1.Maximum Then SndLimit = TrckBr_LowWarn_Snd1.Maximum
                If SndLimit < TrckBr_LowWarn_Snd1.Minimum Then SndLimit = TrckBr_LowWarn_Snd1.Minimum
                TrckBr_LowWarn_Snd1.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_LowWarn_Snd1.Value = TrackLimit / CDec(10)
            End If
            ' Same clamp and scaling for the high alarm limit.
            If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                SndLimit = CnfgSnd01Prm.Snd0HighAlrmLim
                If SndLimit > TrckBr_HighAlrm_Snd1.Maximum Then SndLimit = TrckBr_HighAlrm_Snd1.Maximum
                If SndLimit < TrckBr_HighAlrm_Snd1.Minimum Then SndLimit = TrckBr_HighAlrm_Snd1.Minimum
                TrckBr_HighAlrm_Snd1.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_HighAlrm_Snd1.Value = TrackLimit / CDec(10)
            End If
            ' Same clamp and scaling for the high warning limit.
            If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                SndLimit = CnfgSnd01Prm.Snd0HighWarnLim
                If SndLimit > TrckBr_HighWarn_Snd1.Maximum Then SndLimit = TrckBr_HighWarn_Snd1.Maximum
                If SndLimit < TrckBr_HighWarn_Snd1.Minimum Then SndLimit = TrckBr_HighWarn_Snd1.Minimum
                TrckBr_HighWarn_Snd1.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_HighWarn_Snd1.Value = TrackLimit / CDec(10)
            End If
        Catch exp As Exception
            ' The method name in the text tells which sender page failed to load.
            If EnbDbgMsgOut = True Then MsgBox("SetPageSnd1Config() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the sender 1 loader, but it reads the Snd1 fields of CnfgSnd01Prm, so senders
    ''' 1 and 2 share one parameter block. It fills slice 1 of SndTable and the _Snd2 controls.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Dim SndIx As Integer
        Dim SndTypData As UShort
        Dim SndTypPars As SndTypDataPars
        Dim SndTyp As String
        Dim TrackLimit As Decimal
        Dim SndLimit As Short

        Try
            SndTypData = CnfgSnd01Prm.Snd1TypParam
            SndTypPars = ParseSndData(SndTypData)
            SetCmbBxIndex(CmbBx_SndTyp_Snd2, SndTypPars.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, SndTypPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, SndTypPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, SndTypPars.AlarmOpn)
            ' Overwrites whatever the previous sender page left in ModBusRam.SndUsr_Define.
            For SndIx = 0 To 15
                ModBusRam.SndUsr_Define(SndIx, 0) = CnfgSnd01Prm.Snd1Table(2 * SndIx)
                ModBusRam.SndUsr_Define(SndIx, 1) = CnfgSnd01Prm.Snd1Table(2 * SndIx + 1)
            Next
            ' Slice 1 of SndTable is sender 2; CompareSender and SetMaxValSndCntrl below receive
            ' the same index 1.
            For SndIx = 0 To 15
                SndTable(1, SndIx, 0) = ModBusRam.SndUsr_Define(SndIx, 0)
                SndTable(1, SndIx, 1) = ModBusRam.SndUsr_Define(SndIx, 1)
            Next
            SetMaxValSndCntrl(1)
            ' The type index passed in comes from CmbBx_SndTyp_Snd2, which was set from the parsed
            ' type word a few lines above.
            SndTyp = CompareSender(listOfSenderValuesDict,
                                   16,
                                   SndTable,
                                   1,
                                   CmbBx_SndTyp_Snd2.SelectedIndex,
                                   allSenderTypeDict,
                                   allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = SndTyp
            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)
            ' Only a flag equal to 1 enables its limit; the limit blocks below depend on these
            ' check states.
            If SndTypPars.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If
            If SndTypPars.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If
            If SndTypPars.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If
            If SndTypPars.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If
            TrackLimit = CDec(0)
            SndLimit = CShort(0)

            ' Clamp to the trackbar range before setting it, then show one tenth in the up-down.
            If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                SndLimit = CnfgSnd01Prm.Snd1LowAlrmLim
                If SndLimit > TrckBr_LowAlrm_Snd2.Maximum Then SndLimit = TrckBr_LowAlrm_Snd2.Maximum
                If SndLimit < TrckBr_LowAlrm_Snd2.Minimum Then SndLimit = TrckBr_LowAlrm_Snd2.Minimum
                TrckBr_LowAlrm_Snd2.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_LowAlrm_Snd2.Value = TrackLimit / CDec(10)
            End If
            If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                SndLimit = CnfgSnd01Prm.Snd1LowWarnLim
                If SndLimit > TrckBr_LowWarn_Snd2.Maximum Then SndLimit = TrckBr_LowWarn_Snd2.Maximum
                If SndLimit < TrckBr_LowWarn_Snd2.Minimum Then SndLimit = TrckBr_LowWarn_Snd2.Minimum
                TrckBr_LowWarn_Snd2.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_LowWarn_Snd2.Value = TrackLimit / CDec(10)
            End If
            If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                SndLimit = CnfgSnd01Prm.Snd1HighAlrmLim
                If SndLimit > TrckBr_HighAlrm_Snd2.Maximum Then SndLimit = TrckBr_HighAlrm_Snd2.Maximum
                If SndLimit < TrckBr_HighAlrm_Snd2.Minimum Then SndLimit = TrckBr_HighAlrm_Snd2.Minimum
                TrckBr_HighAlrm_Snd2.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_HighAlrm_Snd2.Value = TrackLimit / CDec(10)
            End If
            If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                SndLimit = CnfgSnd01Prm.Snd1HighWarnLim
                If SndLimit > TrckBr_HighWarn_Snd2.Maximum Then SndLimit = TrckBr_HighWarn_Snd2.Maximum
                If SndLimit < TrckBr_HighWarn_Snd2.Minimum Then SndLimit = TrckBr_HighWarn_Snd2.Minimum
                TrckBr_HighWarn_Snd2.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_HighWarn_Snd2.Value = TrackLimit / CDec(10)
            End If
        Catch exp As Exception
            ' Reported only when EnbDbgMsgOut is True; otherwise the failure is silent and the
            ' page stays partly filled.
            If EnbDbgMsgOut = True Then MsgBox("SetPageSnd2Config() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the other sender loaders, reading the Snd2 fields of CnfgSnd23Prm and filling
    ''' slice 2 of SndTable and the _Snd3 controls.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Dim SndIx As Integer
        Dim SndTypData As UShort
        Dim SndTypPars As SndTypDataPars
        Dim SndTyp As String
        Dim TrackLimit As Decimal
        Dim SndLimit As Short

        Try
            ' Sender 3 is the first sender taken from the CnfgSnd23Prm block, whose field prefix
            ' is Snd2.
            SndTypData = CnfgSnd23Prm.Snd2TypParam
            SndTypPars = ParseSndData(SndTypData)
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, SndTypPars.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, SndTypPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, SndTypPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, SndTypPars.AlarmOpn)
            ' Pair i of the flat table is again elements 2*i and 2*i+1, written over the shared
            ' SndUsr_Define buffer.
            For SndIx = 0 To 15
                ModBusRam.SndUsr_Define(SndIx, 0) = CnfgSnd23Prm.Snd2Table(2 * SndIx)
                ModBusRam.SndUsr_Define(SndIx, 1) = CnfgSnd23Prm.Snd2Table(2 * SndIx + 1)
            Next
            ' Index 2 of SndTable belongs to sender 3 and matches the index given to
            ' SetMaxValSndCntrl and CompareSender.
            For SndIx = 0 To 15
                SndTable(2, SndIx, 0) = ModBusRam.SndUsr_Define(SndIx, 0)
                SndTable(2, SndIx, 1) = ModBusRam.SndUsr_Define(SndIx, 1)
            Next
            SetMaxValSndCntrl(2)
            ' Needs the SndTable slice and the sender-type combo to be filled already, which the
            ' lines above do.
            SndTyp = CompareSender(listOfSenderValuesDict,
                                   16,
                                   SndTable,
                                   2,
                                   CmbBx_SndTyp_Snd3.SelectedIndex,
                                   allSenderTypeDict,
                                   allSenderDict)

            CmbBx_InpTyp_Snd3.SelectedItem = SndTyp
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)
            ' A flag other than 1 unchecks the box, and the matching limit below is then left
            ' unchanged.
            If SndTypPars.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If
            If SndTypPars.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If
            If SndTypPars.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If
            If SndTypPars.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If
            TrackLimit = CDec(0)
            SndLimit = CShort(0)

            ' Clamp, set the trackbar, then show one tenth in the up-down. For example, a stored
            ' 250 inside the range shows 25.0.
            If ChckBx_LowAlrmEnb_Snd3.Checked = True Then
                SndLimit = CnfgSnd23Prm.Snd2LowAlrmLim
                If SndLimit > TrckBr_LowAlrm_Snd3.Maximum Then SndLimit = TrckBr_LowAlrm_Snd3.Maximum
                If SndLimit < TrckBr_LowAlrm_Snd3.Minimum Then SndLimit = TrckBr_LowAlrm_Snd3.Minimum
                TrckBr_LowAlrm_Snd3.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_LowAlrm_Snd3.Value = TrackLimit / CDec(10)
            End If
            If ChckBx_LowWarnEnb_Snd3.Checked = True Then
                SndLimit = CnfgSnd23Prm.Snd2LowWarnLim
                If SndLimit > TrckBr_LowWarn_Snd3.Maximum Then SndLimit = TrckBr_LowWarn_Snd3.Maximum
                If SndLimit < TrckBr_LowWarn_Snd3.Minimum Then SndLimit = TrckBr_LowWarn_Snd3.Minimum
                TrckBr_LowWarn_Snd3.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_LowWarn_Snd3.Value = TrackLimit / CDec(10)
            End If
            If ChckBx_HighAlrmEnb_Snd3.Checked = True Then
                SndLimit = CnfgSnd23Prm.Snd2HighAlrmLim
                If SndLimit > TrckBr_HighAlrm_Snd3.Maximum Then SndLimit = TrckBr_HighAlrm_Snd3.Maximum
                If SndLimit < TrckBr_HighAlrm_Snd3.Minimum Then SndLimit = TrckBr_HighAlrm_Snd3.Minimum
                TrckBr_HighAlrm_Snd3.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_HighAlrm_Snd3.Value = TrackLimit / CDec(10)
            End If
            If ChckBx_HighWarnEnb_Snd3.Checked = True Then
                SndLimit = CnfgSnd23Prm.Snd2HighWarnLim
                If SndLimit > TrckBr_HighWarn_Snd3.Maximum Then SndLimit = TrckBr_HighWarn_Snd3.Maximum
                If SndLimit < TrckBr_HighWarn_Snd3.Minimum Then SndLimit = TrckBr_HighWarn_Snd3.Minimum
                TrckBr_HighWarn_Snd3.Value = SndLimit
                TrackLimit = CDec(SndLimit)
                NumUpDwn_HighWarn_Snd3.Value = TrackLimit / CDec(10)
            End If
        Catch exp As Exception
            ' Only shown with debug messages on; the steps after the failure are skipped.
            If EnbDbgMsgOut = True Then MsgBox("SetPageSnd3Config() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the sender 1 unit and value labels from the current up-down values, which already
    ''' hold one tenth of the stored limits. The unit comes from objSenderChart_Glb.SndTypIx(0), not
    ''' from a combo box on this page.
    ''' </summary>
    Private Sub Rfrsh_Snd1_ValLbl()
        Dim SndTypIx As Integer
        SndTypIx = objSenderChart_Glb.SndTypIx(0)
        ' SetUnitLblStr returns at least two strings: element 0 goes to the first unit label and
        ' element 1 to the second. It is called once for each label with the same index.
        Lbl_AlrmUnit1_Snd1.Text = SetUnitLblStr(SndTypIx)(0)
        Lbl_AlrmUnit2_Snd1.Text = SetUnitLblStr(SndTypIx)(1)
        ' Each up-down value is turned to Double and formatted by CnvrtUnitToUnitStr for the same
        ' sender type. An unchecked limit is still shown, using whatever value its up-down
        ' currently holds.
        Lbl_Val_LowAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowAlrm_Snd1.Value), SndTypIx)
        Lbl_Val_LowWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_LowWarn_Snd1.Value), SndTypIx)
        Lbl_Val_HighWarn_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighWarn_Snd1.Value), SndTypIx)
        Lbl_Val_HighAlrm_Snd1.Text = CnvrtUnitToUnitStr(CDbl(NumUpDwn_HighAlrm_Snd1.Value), SndTypIx)
    End Sub

End Class
End Namespace
