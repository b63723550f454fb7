Imports D9001D.StatDiagSubModule
Imports D9001D.MainControlModule
Imports AquaGauge

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits Form

#Region " Configuration  Page   "
    'configure all data (several steps)
    'Save all data into <<ConfigurationParameterFile>>

    '#######################################################
    '   Form Save Page Digital OutPuts
    '#######################################################

    Private Sub SetPageStdOutConfig()
        'set all selected  items
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, Me.CnfgIOPrm.DigOUTParam(0))  'index = 0
        ' Each combo box number is one above the array slot it shows, so box 01 takes slot 0 and
        ' box 08 takes slot 7; the extended page continues the same numbering from slot 8.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, Me.CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, Me.CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, Me.CnfgIOPrm.DigOUTParam(3))  'index = 3
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT05, Me.CnfgIOPrm.DigOUTParam(4))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT06, Me.CnfgIOPrm.DigOUTParam(5))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT07, Me.CnfgIOPrm.DigOUTParam(6))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT08, Me.CnfgIOPrm.DigOUTParam(7))  'index = 7

    End Sub

    ''' <summary>
    ''' Fills the extended output boxes 09 to 40 from slots 8 to 39 of the same DigOUTParam array as
    ''' the standard page, so both pages together cover slots 0 to 39 with no overlap.
    ''' </summary>
    Private Sub SetPageExtOutConfig()
        'set all selected  items
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT09, Me.CnfgIOPrm.DigOUTParam(8))  'index = 8
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT10, Me.CnfgIOPrm.DigOUTParam(9))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT11, Me.CnfgIOPrm.DigOUTParam(10))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT12, Me.CnfgIOPrm.DigOUTParam(11)) 'index = 11
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT13, Me.CnfgIOPrm.DigOUTParam(12))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT14, Me.CnfgIOPrm.DigOUTParam(13))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT15, Me.CnfgIOPrm.DigOUTParam(14))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT16, Me.CnfgIOPrm.DigOUTParam(15)) 'index = 15
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT17, Me.CnfgIOPrm.DigOUTParam(16))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT18, Me.CnfgIOPrm.DigOUTParam(17))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT19, Me.CnfgIOPrm.DigOUTParam(18))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT20, Me.CnfgIOPrm.DigOUTParam(19))

        'set all selected items
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT21, Me.CnfgIOPrm.DigOUTParam(20))  'index = 20
        ' The second group keeps the same offset of one, so box 21 shows slot 20 and box 40 shows
        ' slot 39.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT22, Me.CnfgIOPrm.DigOUTParam(21))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT23, Me.CnfgIOPrm.DigOUTParam(22))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT24, Me.CnfgIOPrm.DigOUTParam(23)) 'index = 23
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT25, Me.CnfgIOPrm.DigOUTParam(24))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT26, Me.CnfgIOPrm.DigOUTParam(25))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT27, Me.CnfgIOPrm.DigOUTParam(26))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT28, Me.CnfgIOPrm.DigOUTParam(27)) 'index = 27
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT29, Me.CnfgIOPrm.DigOUTParam(28))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT30, Me.CnfgIOPrm.DigOUTParam(29))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT31, Me.CnfgIOPrm.DigOUTParam(30))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT32, Me.CnfgIOPrm.DigOUTParam(31)) 'index = 31
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT33, Me.CnfgIOPrm.DigOUTParam(32))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT34, Me.CnfgIOPrm.DigOUTParam(33))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT35, Me.CnfgIOPrm.DigOUTParam(34))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT36, Me.CnfgIOPrm.DigOUTParam(35))  'index = 35
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT37, Me.CnfgIOPrm.DigOUTParam(36))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT38, Me.CnfgIOPrm.DigOUTParam(37))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT39, Me.CnfgIOPrm.DigOUTParam(38))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT40, Me.CnfgIOPrm.DigOUTParam(39))  'index = 39

    End Sub

    '#######################################################
    '   Form Save Page LED Outputs
    '#######################################################

    Private Sub SetPageLedOutConfig()
        'set page digital output with led selection
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed01, Me.CnfgIOPrm.LEDParam(0))
        ' LED boxes read the separate LEDParam array, slots 0 to 3, and not DigOUTParam.
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed02, Me.CnfgIOPrm.LEDParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed03, Me.CnfgIOPrm.LEDParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed04, Me.CnfgIOPrm.LEDParam(3))
    End Sub

    '#######################################################
    '   Form SndCnfg  Page Snd1 (index = 0)
    '#######################################################

    Private Sub SetPageSnd1Config()
        ' Used only as the row counter for the 16 rows of the sender table.
        Dim LocTimeCnst As Integer
        ' Packed type word of the sender; ParseSndData splits it into the type, alarm and enable
        ' fields used below.
        Dim LocTypWdth14Bit As UInt16
        Dim LocSndData As SndTypDataPars

        Dim LocStr As String

        ' The limit is kept as a whole Short for the track bar and copied into a Decimal so the
        ' division by 10 gives an exact tenth.
        Dim LocTrckBrDeciVal As Decimal
        Dim LocTrckBrVal As Short

        Dim LocEx As Exception

        ' Any exception ends the fill part way and shows its message, and controls after the
        ' failing step keep whatever they showed before.
        Try
            ' The Snd1 page reads the Snd0 fields, because the stored parameters count senders
            ' from zero while the page names count from one.
            LocTypWdth14Bit = CnfgSnd01Prm.Snd0TypParam
            LocSndData = ParseSndData(LocTypWdth14Bit)

            ' These combo boxes must be set before CompareSender below, which reads the sender
            ' type from CmbBx_SndTyp_Snd1.SelectedIndex.
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, LocSndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, LocSndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, LocSndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, LocSndData.AlarmOpn)

            ' The stored table is flat with two values per row, so row k takes elements 2k and
            ' 2k+1; for example, row 3 takes elements 6 and 7 into columns 0 and 1.
            For LocTimeCnst = 0 To 15
                ModBusRam.SndUsr_Define(LocTimeCnst, 0) = Me.CnfgSnd01Prm.Snd0Table(2 * LocTimeCnst)
                ModBusRam.SndUsr_Define(LocTimeCnst, 1) = Me.CnfgSnd01Prm.Snd0Table(2 * LocTimeCnst + 1)
            Next

            ' Copies the rows into slot 0 of SndTable, the slot for this sender;
            ' ModBusRam.SndUsr_Define is shared and is overwritten by the next page fill, so only
            ' SndTable keeps this sender's table.
            For LocTimeCnst = 0 To 15
                SndTable(0, LocTimeCnst, 0) = ModBusRam.SndUsr_Define(LocTimeCnst, 0)
                SndTable(0, LocTimeCnst, 1) = ModBusRam.SndUsr_Define(LocTimeCnst, 1)
            Next

            ' Runs after SndTable slot 0 is filled, so it works from this sender's current table
            ' and not from an earlier one.
            SetMaxValSndCntrl(0)

            ' Matches the 16 rows of slot 0 against the known sender value lists for the selected
            ' sender type, and shows the returned name as the input type.
            LocStr = CompareSender(listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = LocStr

            ' Name and alarm texts are stored as character data and converted with ChrToStr before
            ' they reach the masked text boxes.
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(Me.CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(Me.CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(Me.CnfgSnd01Prm.Snd0HighAlrmStr)

            ' A box is checked only when its flag equals exactly 1; every other value clears it.
            If (LocSndData.LoAlrm = 1) Then ChckBx_LowAlrmEnb_Snd1.Checked = True Else ChckBx_LowAlrmEnb_Snd1.Checked = False
            If (LocSndData.LoWarn = 1) Then ChckBx_LowWarnEnb_Snd1.Checked = True Else ChckBx_LowWarnEnb_Snd1.Checked = False
            If (LocSndData.HiAlrm = 1) Then ChckBx_HighAlrmEnb_Snd1.Checked = True Else ChckBx_HighAlrmEnb_Snd1.Checked = False
            If (LocSndData.HiWarn = 1) Then ChckBx_HighWarnEnb_Snd1.Checked = True Else ChckBx_HighWarnEnb_Snd1.Checked = False

            ' Starts the scratch values at zero; each enabled block below sets them again before
            ' use.
            LocTrckBrDeciVal = 0
            LocTrckBrVal = 0

            ' Only enabled limits are loaded; a disabled limit leaves its track bar and numeric
            ' box showing whatever they held before.
            If ChckBx_LowAlrmEnb_Snd1.Checked Then

                'set track bar
                LocTrckBrVal = Me.CnfgSnd01Prm.Snd0LowAlrmLim

                'highest boundary
                If (LocTrckBrVal > TrckBr_LowAlrm_Snd1.Maximum) Then LocTrckBrVal = CShort(TrckBr_LowAlrm_Snd1.Maximum)
                'lowest boundary
                If (LocTrckBrVal < TrckBr_LowAlrm_Snd1.Minimum) Then LocTrckBrVal = CShort(TrckBr_LowAlrm_Snd1.Minimum)

                ' The clamp above is needed because TrackBar.Value throws when it is given a value
                ' outside Minimum to Maximum, which would end the whole fill in the catch.
                TrckBr_LowAlrm_Snd1.Value = CInt(LocTrckBrVal)

                LocTrckBrDeciVal = LocTrckBrVal
                ' The numeric box shows the clamped limit in tenths, so a stored 253 shows as
                ' 25.3; its own range must hold the track bar range divided by 10, or the catch
                ' below reports the error.
                NumUpDwn_LowAlrm_Snd1.Value = LocTrckBrDeciVal / 10

            End If

            ' Same steps as the low alarm block: load, clamp to the track bar range, then show a
            ' tenth of it in the numeric box.
            If ChckBx_LowWarnEnb_Snd1.Checked Then

                'set track bar
                LocTrckBrVal = Me.CnfgSnd01Prm.Snd0LowWarnLim

                'highest boundary
                If (LocTrckBrVal > TrckBr_LowWarn_Snd1.Maximum) Then LocTrckBrVal = CShort(TrckBr_LowWarn_Snd1.Maximum)
                'lowest boundary
                If (LocTrckBrVal < TrckBr_LowWarn_Snd1.Minimum) Then LocTrckBrVal = CShort(TrckBr_LowWarn_Snd1.Minimum)

                TrckBr_LowWarn_Snd1.Value = CInt(LocTrckBrVal)

                LocTrckBrDeciVal = LocTrckBrVal
                NumUpDwn_LowWarn_Snd1.Value = LocTrckBrDeciVal / 10
            End If

            ' Same load, clamp and tenth scaling, applied to the high alarm controls.
            If ChckBx_HighAlrmEnb_Snd1.Checked Then

                'set track bar
                LocTrckBrVal = Me.CnfgSnd01Prm.Snd0HighAlrmLim

                'highest boundary
                If (LocTrckBrVal > TrckBr_HighAlrm_Snd1.Maximum) Then LocTrckBrVal = CShort(TrckBr_HighAlrm_Snd1.Maximum)
                'lowest boundary
                If (LocTrckBrVal < TrckBr_HighAlrm_Snd1.Minimum) Then LocTrckBrVal = CShort(TrckBr_HighAlrm_Snd1.Minimum)

                TrckBr_HighAlrm_Snd1.Value = CInt(LocTrckBrVal)

                LocTrckBrDeciVal = LocTrckBrVal
                NumUpDwn_HighAlrm_Snd1.Value = LocTrckBrDeciVal / 10
            End If

            ' Last of the four limit blocks, with the same clamp and tenth scaling for the high
            ' warning controls.
            If ChckBx_HighWarnEnb_Snd1.Checked Then
                'set track bar

                LocTrckBrVal = Me.CnfgSnd01Prm.Snd0HighWarnLim
                'highest boundary
                If (LocTrckBrVal > TrckBr_HighWarn_Snd1.Maximum) Then LocTrckBrVal = CShort(TrckBr_HighWarn_Snd1.Maximum)
                'lowest boundary
                If (LocTrckBrVal < TrckBr_HighWarn_Snd1.Minimum) Then LocTrckBrVal = CShort(TrckBr_HighWarn_Snd1.Minimum)
                TrckBr_HighWarn_Snd1.Value = CInt(LocTrckBrVal)

                LocTrckBrDeciVal = LocTrckBrVal

                NumUpDwn_HighWarn_Snd1.Value = LocTrckBrDeciVal / 10

            End If

        Catch LocEx
            ' The message starts with the method name so it can be told apart from the Snd2 page;
            ' the exception is not raised again, so the caller goes on.
            MsgBox("SetPageSnd1Config() : ---> " & LocEx.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    '#######################################################
    '   Form SndCnfg  Page Snd2 (index = 1)
    '#######################################################

    Private Sub SetPageSnd2Config()
        Dim LocTimeCnst As Integer
        Dim LocTypWdth14Bit As UInt16
        Dim LocSndData As SndTypDataPars
        Dim LocStr As String

        Dim LocTrckBrDeciVal As Decimal
        Dim LocTrckBrVal As Short

        Dim LocEx As Exception

        ' Same fill as the Snd1 page, done for the second sender and its own controls, with the
        ' same partial fill behavior on error.
        Try
            ' The Snd2 page reads the Snd1 fields, as sender numbers in the stored parameters
            ' start at zero.
            LocTypWdth14Bit = CnfgSnd01Prm.Snd1TypParam
            LocSndData = ParseSndData(LocTypWdth14Bit)

            SetCmbBxIndex(CmbBx_SndTyp_Snd2, LocSndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, LocSndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, LocSndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, LocSndData.AlarmOpn)

            ' Same two values per row layout: row k takes elements 2k and 2k+1 of Snd1Table.
            For LocTimeCnst = 0 To 15
                ModBusRam.SndUsr_Define(LocTimeCnst, 0) = Me.CnfgSnd01Prm.Snd1Table(2 * LocTimeCnst)
                ModBusRam.SndUsr_Define(LocTimeCnst, 1) = Me.CnfgSnd01Prm.Snd1Table(2 * LocTimeCnst + 1)
            Next

            ' Fills slot 1 of SndTable, and this overwrites the shared ModBusRam.SndUsr_Define
            ' rows from the Snd1 page fill.
            For LocTimeCnst = 0 To 15
                SndTable(1, LocTimeCnst, 0) = ModBusRam.SndUsr_Define(LocTimeCnst, 0)
                SndTable(1, LocTimeCnst, 1) = ModBusRam.SndUsr_Define(LocTimeCnst, 1)
            Next

            ' Called with 1 after SndTable slot 1 is filled, as the Snd1 page does with slot 0.
            SetMaxValSndCntrl(1)

            ' Reads CmbBx_SndTyp_Snd2.SelectedIndex, which must already be set above, and compares
            ' the 16 rows of slot 1.
            LocStr = CompareSender(listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, allSenderTypeDict, allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = LocStr

            MskdTxtBx_SndName_Snd2.Text = ChrToStr(Me.CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(Me.CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(Me.CnfgSnd01Prm.Snd1HighAlrmStr)

            ' A flag value of exactly 1 checks the box; any other value clears it.
            If (LocSndData.LoAlrm = 1) Then ChckBx_LowAlrmEnb_Snd2.Checked = True Else ChckBx_LowAlrmEnb_Snd2.Checked = False
            If (LocSndData.LoWarn = 1) Then ChckBx_LowWarnEnb_Snd2.Checked = True Else ChckBx_LowWarnEnb_Snd2.Checked = False
            If (LocSndData.HiAlrm = 1) Then ChckBx_HighAlrmEnb_Snd2.Checked = True Else ChckBx_HighAlrmEnb_Snd2.Checked = False
            If (LocSndData.HiWarn = 1) Then ChckBx_HighWarnEnb_Snd2.Checked = True Else ChckBx_HighWarnEnb_Snd2.Checked = False

            LocTrckBrDeciVal = 0
            LocTrckBrVal = 0

            ' Limits are loaded only when their box is checked; disabled limits keep the values
            ' the controls showed before.
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                'set track bar
                LocTrckBrVal = Me.CnfgSnd01Prm.Snd1LowAlrmLim
                'highest boundary
                If (LocTrckBrVal > TrckBr_LowAlrm_Snd2.Maximum) Then LocTrckBrVal = CShort(TrckBr_LowAlrm_Snd2.Maximum)
                'lowest boundary
                If (LocTrckBrVal < TrckBr_LowAlrm_Snd2.Minimum) Then LocTrckBrVal = CShort(TrckBr_LowAlrm_Snd2.Minimum)
                ' Assigning a value outside the track bar range would throw, so the clamp above
                ' must come first.
                TrckBr_LowAlrm_Snd2.Value = CInt(LocTrckBrVal)

                LocTrckBrDeciVal = LocTrckBrVal
                ' Shows the clamped value in tenths; a stored 1200 on a track bar with Maximum
                ' 1000 becomes 1000 and shows as 100.0.
                NumUpDwn_LowAlrm_Snd2.Value = LocTrckBrDeciVal / 10
            End If

            If ChckBx_LowWarnEnb_Snd2.Checked Then
                'set track bar
                LocTrckBrVal = Me.CnfgSnd01Prm.Snd1LowWarnLim
                'highest boundary
                If (LocTrckBrVal > TrckBr_LowWarn_Snd2.Maximum) Then LocTrckBrVal = CShort(TrckBr_LowWarn_Snd2.Maximum)
                'lowest boundary
                If (LocTrckBrVal < TrckBr_LowWarn_Snd2.Minimum) Then LocTrckBrVal = CShort(TrckBr_LowWarn_Snd2.Minimum)
                TrckBr_LowWarn_Snd2.Value = CInt(LocTrckBrVal)

                LocTrckBrDeciVal = LocTrckBrVal
                NumUpDwn_LowWarn_Snd2.Value = LocTrckBrDeciVal / 10
            End If

            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                'set track bar
                LocTrckBrVal = Me.CnfgSnd01Prm.Snd1HighAlrmLim
                'highest boundary
                If (LocTrckBrVal > TrckBr_HighAlrm_Snd2.Maximum) Then LocTrckBrVal = CShort(TrckBr_HighAlrm_Snd2.Maximum)
                'lowest boundary
                If (LocTrckBrVal < TrckBr_HighAlrm_Snd2.Minimum) Then LocTrckBrVal = CShort(TrckBr_HighAlrm_Snd2.Minimum)
                TrckBr_HighAlrm_Snd2.Value = CInt(LocTrckBrVal)

                LocTrckBrDeciVal = LocTrckBrVal
                NumUpDwn_HighAlrm_Snd2.Value = LocTrckBrDeciVal / 10
            End If

            If ChckBx_HighWarnEnb_Snd2.Checked Then
                'set track bar
                LocTrckBrVal = Me.CnfgSnd01Prm.Snd1HighWarnLim
                'highest boundary
                If (LocTrckBrVal > TrckBr_HighWarn_Snd2.Maximum) Then LocTrckBrVal = CShort(TrckBr_HighWarn_Snd2.Maximum)
                'lowest boundary
                If (LocTrckBrVal < TrckBr_HighWarn_Snd2.Minimum) Then LocTrckBrVal = CShort(TrckBr_HighWarn_Snd2.Minimum)
                TrckBr_HighWarn_Snd2.Value = CInt(LocTrckBrVal)

                LocTrckBrDeciVal = LocTrckBrVal
                NumUpDwn_HighWarn_Snd2.Value = LocTrckBrDeciVal / 10

            End If

        Catch LocEx
            ' Reports the failure with this method's name; controls after the failing step keep
            ' their earlier values.
            MsgBox("SetPageSnd2Config() : ---> " & LocEx.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

End Class
End Namespace
