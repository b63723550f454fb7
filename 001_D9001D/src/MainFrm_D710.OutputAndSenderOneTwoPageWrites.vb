' Loads saved configuration values into the form's configuration pages: the function combo boxes
' for digital outputs 1 to 40 and the four LED outputs, and the full settings of senders 1 and 2.
' Each sender page decodes a packed type word with ParseSndData into combo selections and
' limit-enable flags. It copies the sender's 32-value table into ModBusRam.SndUsr_Define and from
' there into its slice of SndTable, picks the input type with CompareSender, then fills the name
' and alarm texts and the limit controls. The order matters because later steps read the combo
' selection and checkbox states set by earlier ones.
Imports System.Math
Imports System.Management

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Private Subs 7 **********************************************************"

    ''' <summary>
    ''' Control number n takes DigOUTParam(n - 1), so outputs 1 to 8 read indexes 0 to 7.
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

    End Sub 'SetPageStdOutConfig

    ''' <summary>
    ''' Continues the same offset for outputs 9 to 40, which read DigOUTParam indexes 8 to 39, 32
    ''' entries in all.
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
    ''' The four LED combo boxes read LEDParam indexes 0 to 3 in the same
    ''' one-less-than-the-control-number way.
    ''' </summary>
    Private Sub SetPageLedOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed01, CnfgIOPrm.LEDParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed02, CnfgIOPrm.LEDParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed03, CnfgIOPrm.LEDParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed04, CnfgIOPrm.LEDParam(3))

    End Sub 'SetPageLedOutConfig

    ''' <summary>
    ''' Fills every sender 1 control from the Snd0 fields of CnfgSnd01Prm and stores its table in
    ''' slice 0 of SndTable.
    ''' </summary>
    Private Sub SetPageSnd1Config()
        Try
            Dim pvCntrlNum As Integer

            ' The type word is decoded once; its fields set the four combo boxes and the four
            ' limit-enable checkboxes below.
            Dim pvSndTyp As UShort = CnfgSnd01Prm.Snd0TypParam
            Dim SndTypDataArr As SndTypDataPars = ParseSndData(pvSndTyp)

            SetCmbBxIndex(CmbBx_SndTyp_Snd1, SndTypDataArr.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, SndTypDataArr.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, SndTypDataArr.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, SndTypDataArr.AlarmOpn)

            ' Snd0Table is a flat array of pairs: row k takes element 2k into column 0 and element
            ' 2k+1 into column 1. For example, pvCntrlNum = 3 reads elements 6 and 7.
            For pvCntrlNum = 0 To 15
                ModBusRam.SndUsr_Define(pvCntrlNum, 0) = CnfgSnd01Prm.Snd0Table(2 * pvCntrlNum)
                ModBusRam.SndUsr_Define(pvCntrlNum, 1) = CnfgSnd01Prm.Snd0Table(2 * pvCntrlNum + 1)
            Next pvCntrlNum

            ' The first SndTable index selects the sender, 0 here and 1 on the sender 2 page.
            ' SndUsr_Define is a single buffer that both sender pages overwrite, so it holds the
            ' table of whichever page ran last.
            For pvCntrlNum = 0 To 15
                SndTable(0, pvCntrlNum, 0) = ModBusRam.SndUsr_Define(pvCntrlNum, 0)
                SndTable(0, pvCntrlNum, 1) = ModBusRam.SndUsr_Define(pvCntrlNum, 1)
            Next pvCntrlNum

            ' Runs only after slice 0 of SndTable holds this sender's new table and before the
            ' track bar limits are read below.
            SetMaxValSndCntrl(0)

            Dim pvSndSel As String = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = pvSndSel

            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' A flag ticks its checkbox only when it equals exactly 1; any other value clears it.
            If SndTypDataArr.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd1.Checked = True Else ChckBx_LowAlrmEnb_Snd1.Checked = False
            If SndTypDataArr.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd1.Checked = True Else ChckBx_LowWarnEnb_Snd1.Checked = False
            If SndTypDataArr.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd1.Checked = True Else ChckBx_HighAlrmEnb_Snd1.Checked = False
            If SndTypDataArr.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd1.Checked = True Else ChckBx_HighWarnEnb_Snd1.Checked = False

            ' A Decimal is used so that dividing by 10 keeps the tenths instead of doing integer
            ' arithmetic.
            Dim pvDecVal As Decimal = 0
            Dim pvShrtVal As Short = 0

            ' A limit is loaded only when its checkbox is ticked. A disabled limit leaves its
            ' track bar and up-down showing whatever they held before.
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                pvShrtVal = CnfgSnd01Prm.Snd0LowAlrmLim
                ' Clamping comes first because assigning a TrackBar.Value outside Minimum..Maximum
                ' throws. That exception would jump to the Catch and skip every later control. For
                ' example, a stored 1250 with a Maximum of 1000 becomes 1000.
                If pvShrtVal > TrckBr_LowAlrm_Snd1.Maximum Then pvShrtVal = TrckBr_LowAlrm_Snd1.Maximum
                If pvShrtVal < TrckBr_LowAlrm_Snd1.Minimum Then pvShrtVal = TrckBr_LowAlrm_Snd1.Minimum
                TrckBr_LowAlrm_Snd1.Value = pvShrtVal
                pvDecVal = pvShrtVal
                ' The stored limit is in tenths, so a clamped value of 1000 shows as 100.0 and -35
                ' shows as -3.5.
                NumUpDwn_LowAlrm_Snd1.Value = pvDecVal / 10
            End If

            ' Same clamping and tenths scaling as the low alarm, applied to the low warning limit.
            If ChckBx_LowWarnEnb_Snd1.Checked Then
                pvShrtVal = CnfgSnd01Prm.Snd0LowWarnLim
                If pvShrtVal > TrckBr_LowWarn_Snd1.Maximum Then pvShrtVal = TrckBr_LowWarn_Snd1.Maximum
                If pvShrtVal < TrckBr_LowWarn_Snd1.Minimum Then pvShrtVal = TrckBr_LowWarn_Snd1.Minimum
                TrckBr_LowWarn_Snd1.Value = pvShrtVal
                pvDecVal = pvShrtVal
                NumUpDwn_LowWarn_Snd1.Value = pvDecVal / 10
            End If

            ' Same clamping and tenths scaling, applied to the high alarm limit.
            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                pvShrtVal = CnfgSnd01Prm.Snd0HighAlrmLim
                If pvShrtVal > TrckBr_HighAlrm_Snd1.Maximum Then pvShrtVal = TrckBr_HighAlrm_Snd1.Maximum
                If pvShrtVal < TrckBr_HighAlrm_Snd1.Minimum Then pvShrtVal = TrckBr_HighAlrm_Snd1.Minimum
                TrckBr_HighAlrm_Snd1.Value = pvShrtVal
                pvDecVal = pvShrtVal
                NumUpDwn_HighAlrm_Snd1.Value = pvDecVal / 10
            End If

            ' Same clamping and tenths scaling, applied to the high warning limit.
            If ChckBx_HighWarnEnb_Snd1.Checked Then
                pvShrtVal = CnfgSnd01Prm.Snd0HighWarnLim
                If pvShrtVal > TrckBr_HighWarn_Snd1.Maximum Then pvShrtVal = TrckBr_HighWarn_Snd1.Maximum
                If pvShrtVal < TrckBr_HighWarn_Snd1.Minimum Then pvShrtVal = TrckBr_HighWarn_Snd1.Minimum
                TrckBr_HighWarn_Snd1.Value = pvShrtVal
                pvDecVal = pvShrtVal
                NumUpDwn_HighWarn_Snd1.Value = pvDecVal / 10
            End If
        Catch ex As Exception
            ' The message box is switched off by the constant False, so any exception silently
            ' ends the fill and leaves the remaining controls as they were.
            If False Then
                MsgBox("SetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the sender 1 page but reads the Snd1 fields of the same CnfgSnd01Prm, writes slice 1
    ''' of SndTable and fills the _Snd2 controls.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Try
            Dim pvCntrlNum As Integer

            ' Sender 2's packed type word is decoded the same way as sender 1's.
            Dim pvSndTyp As UShort = CnfgSnd01Prm.Snd1TypParam
            Dim SndTypDataArr As SndTypDataPars = ParseSndData(pvSndTyp)

            SetCmbBxIndex(CmbBx_SndTyp_Snd2, SndTypDataArr.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, SndTypDataArr.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, SndTypDataArr.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, SndTypDataArr.AlarmOpn)

            ' Overwrites the same SndUsr_Define rows that the sender 1 page filled. Row k again
            ' takes Snd1Table elements 2k and 2k+1.
            For pvCntrlNum = 0 To 15
                ModBusRam.SndUsr_Define(pvCntrlNum, 0) = CnfgSnd01Prm.Snd1Table(2 * pvCntrlNum)
                ModBusRam.SndUsr_Define(pvCntrlNum, 1) = CnfgSnd01Prm.Snd1Table(2 * pvCntrlNum + 1)
            Next pvCntrlNum

            ' Copies into slice 1 of SndTable, so sender 1's slice 0 is left untouched.
            For pvCntrlNum = 0 To 15
                SndTable(1, pvCntrlNum, 0) = ModBusRam.SndUsr_Define(pvCntrlNum, 0)
                SndTable(1, pvCntrlNum, 1) = ModBusRam.SndUsr_Define(pvCntrlNum, 1)
            Next pvCntrlNum

            SetMaxValSndCntrl(1)

            Dim pvSndSel As String = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = pvSndSel

            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            ' As on the sender 1 page, only a flag value of exactly 1 ticks the checkbox.
            If SndTypDataArr.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd2.Checked = True Else ChckBx_LowAlrmEnb_Snd2.Checked = False
            If SndTypDataArr.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd2.Checked = True Else ChckBx_LowWarnEnb_Snd2.Checked = False
            If SndTypDataArr.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd2.Checked = True Else ChckBx_HighAlrmEnb_Snd2.Checked = False
            If SndTypDataArr.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd2.Checked = True Else ChckBx_HighWarnEnb_Snd2.Checked = False

            Dim pvDecVal As Decimal = 0
            Dim pvShrtVal As Short = 0

            ' The limit blocks below depend on the checkbox states just set. Disabled limits keep
            ' their earlier control values.
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                pvShrtVal = CnfgSnd01Prm.Snd1LowAlrmLim
                ' Clamping keeps the assignment within the track bar's range so it does not throw.
                ' The up-down then shows one tenth of the clamped value.
                If pvShrtVal > TrckBr_LowAlrm_Snd2.Maximum Then pvShrtVal = TrckBr_LowAlrm_Snd2.Maximum
                If pvShrtVal < TrckBr_LowAlrm_Snd2.Minimum Then pvShrtVal = TrckBr_LowAlrm_Snd2.Minimum
                TrckBr_LowAlrm_Snd2.Value = pvShrtVal
                pvDecVal = pvShrtVal
                NumUpDwn_LowAlrm_Snd2.Value = pvDecVal / 10
            End If

            If ChckBx_LowWarnEnb_Snd2.Checked Then
                pvShrtVal = CnfgSnd01Prm.Snd1LowWarnLim
                If pvShrtVal > TrckBr_LowWarn_Snd2.Maximum Then pvShrtVal = TrckBr_LowWarn_Snd2.Maximum
                If pvShrtVal < TrckBr_LowWarn_Snd2.Minimum Then pvShrtVal = TrckBr_LowWarn_Snd2.Minimum
                TrckBr_LowWarn_Snd2.Value = pvShrtVal
                pvDecVal = pvShrtVal
                NumUpDwn_LowWarn_Snd2.Value = pvDecVal / 10
            End If

            If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                pvShrtVal = CnfgSnd01Prm.Snd1HighAlrmLim
                If pvShrtVal > TrckBr_HighAlrm_Snd2.Maximum Then pvShrtVal = TrckBr_HighAlrm_Snd2.Maximum
                If pvShrtVal < TrckBr_HighAlrm_Snd2.Minimum Then pvShrtVal = TrckBr_HighAlrm_Snd2.Minimum
                TrckBr_HighAlrm_Snd2.Value = pvShrtVal
                pvDecVal = pvShrtVal
                NumUpDwn_HighAlrm_Snd2.Value = pvDecVal / 10
            End If

            If ChckBx_HighWarnEnb_Snd2.Checked Then
                pvShrtVal = CnfgSnd01Prm.Snd1HighWarnLim
                If pvShrtVal > TrckBr_HighWarn_Snd2.Maximum Then pvShrtVal = TrckBr_HighWarn_Snd2.Maximum
                If pvShrtVal < TrckBr_HighWarn_Snd2.Minimum Then pvShrtVal = TrckBr_HighWarn_Snd2.Minimum
                TrckBr_HighWarn_Snd2.Value = pvShrtVal
                pvDecVal = pvShrtVal
                NumUpDwn_HighWarn_Snd2.Value = pvDecVal / 10
            End If
        Catch ex As Exception
            ' The disabled message box means errors on this page are swallowed in the same way as
            ' on the sender 1 page.
            If False Then
                MsgBox("SetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

End Class
End Namespace
