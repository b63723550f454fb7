' Copies the current selections and entries of the form's output and sound pages into the
' configuration parameter objects that the rest of the form works from. The output methods turn
' each combo box's SelectedIndex into a UShort entry of CnfgIOPrm: outputs 1 to 40 fill
' DigOUTParam(0..39) and the four LEDs fill LEDParam(0..3). The five sound methods each fill one
' sound's slot; sounds 1–2 go into CnfgSnd01Prm, sounds 3–4 into CnfgSnd23Prm and sound 5 into
' CnfgSnd45Prm, and each reads its row of SndTable. No method depends on another having run first.
' In each method, an exception ends that method at the failing statement, so the earlier writes
' stay in place and the later ones are skipped.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Digital Output Page Configuration Retrieval"
    '****************************************************
    'Standard Output(01-08) Configuration Retrieval
    Private Sub GetPageStdOutConfig()
        ' Combo box DigOUTnn feeds entry nn-1, so DigOUT01 goes to index 0 and DigOUT08 to index
        ' 7. If a combo box has no selection, its SelectedIndex is -1 and CUShort raises an
        ' OverflowException. Control then jumps to the Catch, and that entry and every later one
        ' keep their previous values.
        Try
            CnfgIOPrm.DigOUTParam(0) = CUShort(CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex)
            CnfgIOPrm.DigOUTParam(1) = CUShort(CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex)
            CnfgIOPrm.DigOUTParam(2) = CUShort(CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex)
            CnfgIOPrm.DigOUTParam(3) = CUShort(CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex)
            CnfgIOPrm.DigOUTParam(4) = CUShort(CmbBx_Cnfg_Fnc_DigOUT05.SelectedIndex)
            CnfgIOPrm.DigOUTParam(5) = CUShort(CmbBx_Cnfg_Fnc_DigOUT06.SelectedIndex)
            CnfgIOPrm.DigOUTParam(6) = CUShort(CmbBx_Cnfg_Fnc_DigOUT07.SelectedIndex)
            CnfgIOPrm.DigOUTParam(7) = CUShort(CmbBx_Cnfg_Fnc_DigOUT08.SelectedIndex)
        Catch ex As Exception

            If False Then
                MsgBox("GetPageStdOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If


        End Try
    End Sub
    'Extended Output(09-40) Configuration Retrieval
    Private Sub GetPageExtOutConfig()
        ' Carries on the same mapping from entry 8, so that with GetPageStdOutConfig the whole
        ' range DigOUTParam(0..39) is filled with no gap or overlap; for example, DigOUT25 lands
        ' in index 24. The same -1 rule applies, so an unselected box part-way down stops the copy
        ' at that output.
        Try
            CnfgIOPrm.DigOUTParam(8) = CUShort(CmbBx_Cnfg_Fnc_DigOUT09.SelectedIndex)
            CnfgIOPrm.DigOUTParam(9) = CUShort(CmbBx_Cnfg_Fnc_DigOUT10.SelectedIndex)
            CnfgIOPrm.DigOUTParam(10) = CUShort(CmbBx_Cnfg_Fnc_DigOUT11.SelectedIndex)
            CnfgIOPrm.DigOUTParam(11) = CUShort(CmbBx_Cnfg_Fnc_DigOUT12.SelectedIndex)
            CnfgIOPrm.DigOUTParam(12) = CUShort(CmbBx_Cnfg_Fnc_DigOUT13.SelectedIndex)
            CnfgIOPrm.DigOUTParam(13) = CUShort(CmbBx_Cnfg_Fnc_DigOUT14.SelectedIndex)
            CnfgIOPrm.DigOUTParam(14) = CUShort(CmbBx_Cnfg_Fnc_DigOUT15.SelectedIndex)
            CnfgIOPrm.DigOUTParam(15) = CUShort(CmbBx_Cnfg_Fnc_DigOUT16.SelectedIndex)
            CnfgIOPrm.DigOUTParam(16) = CUShort(CmbBx_Cnfg_Fnc_DigOUT17.SelectedIndex)
            CnfgIOPrm.DigOUTParam(17) = CUShort(CmbBx_Cnfg_Fnc_DigOUT18.SelectedIndex)
            CnfgIOPrm.DigOUTParam(18) = CUShort(CmbBx_Cnfg_Fnc_DigOUT19.SelectedIndex)
            CnfgIOPrm.DigOUTParam(19) = CUShort(CmbBx_Cnfg_Fnc_DigOUT20.SelectedIndex)
            CnfgIOPrm.DigOUTParam(20) = CUShort(CmbBx_Cnfg_Fnc_DigOUT21.SelectedIndex)
            CnfgIOPrm.DigOUTParam(21) = CUShort(CmbBx_Cnfg_Fnc_DigOUT22.SelectedIndex)
            CnfgIOPrm.DigOUTParam(22) = CUShort(CmbBx_Cnfg_Fnc_DigOUT23.SelectedIndex)
            CnfgIOPrm.DigOUTParam(23) = CUShort(CmbBx_Cnfg_Fnc_DigOUT24.SelectedIndex)
            CnfgIOPrm.DigOUTParam(24) = CUShort(CmbBx_Cnfg_Fnc_DigOUT25.SelectedIndex)
            CnfgIOPrm.DigOUTParam(25) = CUShort(CmbBx_Cnfg_Fnc_DigOUT26.SelectedIndex)
            CnfgIOPrm.DigOUTParam(26) = CUShort(CmbBx_Cnfg_Fnc_DigOUT27.SelectedIndex)
            CnfgIOPrm.DigOUTParam(27) = CUShort(CmbBx_Cnfg_Fnc_DigOUT28.SelectedIndex)
            CnfgIOPrm.DigOUTParam(28) = CUShort(CmbBx_Cnfg_Fnc_DigOUT29.SelectedIndex)
            CnfgIOPrm.DigOUTParam(29) = CUShort(CmbBx_Cnfg_Fnc_DigOUT30.SelectedIndex)
            CnfgIOPrm.DigOUTParam(30) = CUShort(CmbBx_Cnfg_Fnc_DigOUT31.SelectedIndex)
            CnfgIOPrm.DigOUTParam(31) = CUShort(CmbBx_Cnfg_Fnc_DigOUT32.SelectedIndex)
            CnfgIOPrm.DigOUTParam(32) = CUShort(CmbBx_Cnfg_Fnc_DigOUT33.SelectedIndex)
            CnfgIOPrm.DigOUTParam(33) = CUShort(CmbBx_Cnfg_Fnc_DigOUT34.SelectedIndex)
            CnfgIOPrm.DigOUTParam(34) = CUShort(CmbBx_Cnfg_Fnc_DigOUT35.SelectedIndex)
            CnfgIOPrm.DigOUTParam(35) = CUShort(CmbBx_Cnfg_Fnc_DigOUT36.SelectedIndex)
            CnfgIOPrm.DigOUTParam(36) = CUShort(CmbBx_Cnfg_Fnc_DigOUT37.SelectedIndex)
            CnfgIOPrm.DigOUTParam(37) = CUShort(CmbBx_Cnfg_Fnc_DigOUT38.SelectedIndex)
            CnfgIOPrm.DigOUTParam(38) = CUShort(CmbBx_Cnfg_Fnc_DigOUT39.SelectedIndex)
            CnfgIOPrm.DigOUTParam(39) = CUShort(CmbBx_Cnfg_Fnc_DigOUT40.SelectedIndex)
        Catch ex As Exception

            If False Then
                MsgBox("GetPageExtOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If


        End Try
    End Sub

    '*********************************************************** 
    'Programmable LED(01-04) Configuration Retrieval
    Private Sub GetPageLedOutConfig()
        ' The LED combo boxes use the separate LEDParam array. The index is the LED number minus
        ' one, so Led04 goes to LEDParam(3). An empty selection stops the copy in the same way as
        ' for the outputs.
        Try
            CnfgIOPrm.LEDParam(0) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed01.SelectedIndex)
            CnfgIOPrm.LEDParam(1) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed02.SelectedIndex)
            CnfgIOPrm.LEDParam(2) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed03.SelectedIndex)
            CnfgIOPrm.LEDParam(3) = CUShort(CmbBx_Cnfg_Fnc_DigOUTLed04.SelectedIndex)
        Catch ex As Exception


            If False Then
                MsgBox("GetPageLedOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region

#Region "Sound Page Configuration Retrieval"
    ''' <summary>
    ''' Builds sound 1's settings in CnfgSnd01Prm's Snd0 fields in this order: the packed type/alarm
    ''' word from the combo boxes and check boxes, the four limit values, the 16 table pairs from
    ''' SndTable row 0, and the three text buffers. The other four sound methods follow the same
    ''' steps and change only the controls, the target object, the field prefix and the SndTable
    ''' row.
    ''' </summary>
    Private Sub GetPageSnd1Config()
        Try
            Dim Idx01 As Integer
            Dim SndParSet As SndTypDataPars, SndParData As UShort
            Dim strBffrSoundName As Byte()
            Dim strBffrSoundAlrmLo As Byte()
            Dim strBffrSoundAlrmHi As Byte()


            '...Sound Type Parameters
            SndParSet.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex
            ' SndParSet is a local that is rebuilt from the page each time, so nothing left over
            ' from an earlier call reaches RevParseSndData.
            SndParSet.UnUsed = 0
            SndParSet.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex
            SndParSet.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex
            SndParSet.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex
            '...Sound Alarm  Min. condition Enable/Disable
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                ' The limit is stored as a Short in tenths. NumericUpDown.Value is a Decimal, so
                ' 12.3 becomes 123. CShort rounds halves to even, so 2.45 gives 24.5, which
                ' becomes 24. Any value whose scaled result falls outside -32768..32767, such as
                ' 3276.8, raises an OverflowException. That ends the method before the packed
                ' word, the table or the strings are written.
                SndParSet.LoAlrm = 1
                CnfgSnd01Prm.Snd0LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd1.Value * 10)
            Else
                ' When the check box is cleared, both the flag and the stored limit are forced to
                ' 0. A disabled limit therefore never keeps a number typed in earlier, and the
                ' flag and the limit always agree.
                SndParSet.LoAlrm = 0
                CnfgSnd01Prm.Snd0LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd1.Checked Then
                ' The warning limits use the same tenths scaling and the same clear-to-zero rule
                ' as the alarm limits.
                SndParSet.LoWarn = 1
                CnfgSnd01Prm.Snd0LowWarnLim = CShort(NumUpDwn_LowWarn_Snd1.Value * 10)
            Else
                SndParSet.LoWarn = 0
                CnfgSnd01Prm.Snd0LowWarnLim = 0
            End If
            '...Sound Alarm  Max. condition Enable/Disable
            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                SndParSet.HiAlrm = 1
                CnfgSnd01Prm.Snd0HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd1.Value * 10)
            Else
                SndParSet.HiAlrm = 0
                CnfgSnd01Prm.Snd0HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd1.Checked Then
                SndParSet.HiWarn = 1
                CnfgSnd01Prm.Snd0HighWarnLim = CShort(NumUpDwn_HighWarn_Snd1.Value * 10)
            Else
                SndParSet.HiWarn = 0
                CnfgSnd01Prm.Snd0HighWarnLim = 0
            End If

            ' Packing must come after all four check-box branches, because they set the LoAlrm,
            ' LoWarn, HiAlrm and HiWarn flags. If this call moved above them, it would encode the
            ' default flag values instead of the page's choices.
            SndParData = RevParseSndData(SndParSet)
            CnfgSnd01Prm.Snd0TypParam = SndParData

            '...Sound Table get Parameters
            For Idx01 = 0 To 15
                ' The two columns of each of the 16 SndTable rows are interleaved into a 32-entry
                ' flat array. Row entry i goes to slots 2i and 2i+1, so for i = 3, SndTable(0,3,0)
                ' lands in slot 6 and SndTable(0,3,1) in slot 7. The first SndTable index is the
                ' sound number minus one.
                CnfgSnd01Prm.Snd0Table(2 * Idx01) = SndTable(0, Idx01, 0)
                CnfgSnd01Prm.Snd0Table(2 * Idx01 + 1) = SndTable(0, Idx01, 1)
            Next Idx01

            '...Sound Name, Alarm etc. get Parameters
            FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
            ' The flush runs before any copy loop. Each loop below overwrites only as many leading
            ' bytes as its converted text has, so every position past the new text keeps what the
            ' flush left there instead of the tail of the previous text.
            FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

            ' The loop starts at byte 0 and runs to Length - 1, so empty text writes nothing. Text
            ' that converts to more bytes than Snd0NameStr holds makes the indexed write fail.
            ' That jumps to the Catch with the alarm strings still unwritten.
            strBffrSoundName = StrToChr(MskdTxtBx_SndName_Snd1.Text)
            For Idx01 = 0 To strBffrSoundName.Length - 1
                CnfgSnd01Prm.Snd0NameStr(Idx01) = strBffrSoundName(Idx01)
            Next Idx01

            ' The low-alarm and high-alarm texts are copied the same way, each into its own
            ' buffer. A failure in the low-alarm copy also skips the high-alarm copy.
            strBffrSoundAlrmLo = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
            For Idx01 = 0 To strBffrSoundAlrmLo.Length - 1
                CnfgSnd01Prm.Snd0LowAlrmStr(Idx01) = strBffrSoundAlrmLo(Idx01)
            Next Idx01

            strBffrSoundAlrmHi = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
            For Idx01 = 0 To strBffrSoundAlrmHi.Length - 1
                CnfgSnd01Prm.Snd0HighAlrmStr(Idx01) = strBffrSoundAlrmHi(Idx01)
            Next Idx01

        Catch ex As Exception

            If False Then
                MsgBox("GetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills sound 2's settings from the _Snd2 controls into the Snd1 fields of the same
    ''' CnfgSnd01Prm object that sound 1 uses. The two methods write separate fields, so they can
    ''' run in either order without overwriting each other.
    ''' </summary>
    Private Sub GetPageSnd2Config()
        Try
            Dim Idx01 As Integer
            Dim SndParSet As SndTypDataPars, SndParData As UShort
            Dim strBffrSoundName As Byte()
            Dim strBffrSoundAlrmLo As Byte()
            Dim strBffrSoundAlrmHi As Byte()

            '...Sound Type Parameters
            SndParSet.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            SndParSet.UnUsed = 0
            SndParSet.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            SndParSet.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            SndParSet.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex
            '...Sound Alarm  Min. condition Enable/Disable
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                SndParSet.LoAlrm = 1
                ' The scaling, the rounding, the -32768..32767 limit and the clear-to-zero rule
                ' are the same as for sound 1. For example, 45.6 is stored as 456.
                CnfgSnd01Prm.Snd1LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd2.Value * 10)
            Else
                SndParSet.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd2.Checked Then
                SndParSet.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = CShort(NumUpDwn_LowWarn_Snd2.Value * 10)
            Else
                SndParSet.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If
            '...Sound Alarm  Max. condition Enable/Disable
            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                SndParSet.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd2.Value * 10)
            Else
                SndParSet.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd2.Checked Then
                SndParSet.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = CShort(NumUpDwn_HighWarn_Snd2.Value * 10)
            Else
                SndParSet.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If

            ' As for sound 1, the packed word is built only after all four enable flags have been
            ' set.
            SndParData = RevParseSndData(SndParSet)
            CnfgSnd01Prm.Snd1TypParam = SndParData

            '...Sound Table get Parameters
            For Idx01 = 0 To 15
                ' Sound 2 reads SndTable row 1. The row is always the sound number minus one, so
                ' row 1 here fills Snd1Table slots 0..31.
                CnfgSnd01Prm.Snd1Table(2 * Idx01) = SndTable(1, Idx01, 0)
                CnfgSnd01Prm.Snd1Table(2 * Idx01 + 1) = SndTable(1, Idx01, 1)
            Next Idx01

            '...Sound Name, Alarm etc. get Parameters

            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            ' Snd1's buffers are flushed before copying so that a shorter new text cannot leave
            ' the end of an older one behind.
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)

            ' As with sound 1, an over-long name fails at the indexed write and leaves the two
            ' alarm strings unchanged.
            strBffrSoundName = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            For Idx01 = 0 To strBffrSoundName.Length - 1
                CnfgSnd01Prm.Snd1NameStr(Idx01) = strBffrSoundName(Idx01)
            Next Idx01

            strBffrSoundAlrmLo = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            For Idx01 = 0 To strBffrSoundAlrmLo.Length - 1
                CnfgSnd01Prm.Snd1LowAlrmStr(Idx01) = strBffrSoundAlrmLo(Idx01)
            Next Idx01

            strBffrSoundAlrmHi = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            For Idx01 = 0 To strBffrSoundAlrmHi.Length - 1
                CnfgSnd01Prm.Snd1HighAlrmStr(Idx01) = strBffrSoundAlrmHi(Idx01)
            Next Idx01

        Catch ex As Exception

            If False Then
                MsgBox("GetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sound 3 starts the second shared object. Its _Snd3 controls fill the Snd2 fields of
    ''' CnfgSnd23Prm, so the field prefix is one lower than the page number.
    ''' </summary>
    Private Sub GetPageSnd3Config()
        Try
            Dim Idx01 As Integer
            Dim SndParSet As SndTypDataPars, SndParData As UShort
            Dim strBffrSoundName As Byte()
            Dim strBffrSoundAlrmLo As Byte()
            Dim strBffrSoundAlrmHi As Byte()

            '...Sound Type Parameters
            SndParSet.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            SndParSet.UnUsed = 0
            SndParSet.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            SndParSet.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            SndParSet.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex
            '...Sound Alarm  Min. condition Enable/Disable
            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                SndParSet.LoAlrm = 1
                ' The stored value is in tenths, as with the other sounds. A cleared check box
                ' stores 0 and sets the flag to 0.
                CnfgSnd23Prm.Snd2LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd3.Value * 10)
            Else
                SndParSet.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd3.Checked Then
                SndParSet.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = CShort(NumUpDwn_LowWarn_Snd3.Value * 10)
            Else
                SndParSet.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If
            '...Sound Alarm  Max. condition Enable/Disable
            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                SndParSet.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd3.Value * 10)
            Else
                SndParSet.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd3.Checked Then
                SndParSet.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = CShort(NumUpDwn_HighWarn_Snd3.Value * 10)
            Else
                SndParSet.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If

            ' The word from RevParseSndData is written to Snd2TypParam only after every flag for
            ' this page is set.
            SndParData = RevParseSndData(SndParSet)
            CnfgSnd23Prm.Snd2TypParam = SndParData

            '...Sound Table get Parameters
            For Idx01 = 0 To 15
                ' Sound 3 reads SndTable row 2 and interleaves it into Snd2Table in the same way.
                ' For example, row entry 15 goes to slots 30 and 31.
                CnfgSnd23Prm.Snd2Table(2 * Idx01) = SndTable(2, Idx01, 0)
                CnfgSnd23Prm.Snd2Table(2 * Idx01 + 1) = SndTable(2, Idx01, 1)
            Next Idx01

            '...Sound Name, Alarm etc. get Parameters

            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)

            ' The name copy and the two alarm-text copies below follow the same
            ' flush-then-overwrite rule as the earlier sounds.
            strBffrSoundName = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            For Idx01 = 0 To strBffrSoundName.Length - 1
                CnfgSnd23Prm.Snd2NameStr(Idx01) = strBffrSoundName(Idx01)
            Next Idx01

            strBffrSoundAlrmLo = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            For Idx01 = 0 To strBffrSoundAlrmLo.Length - 1
                CnfgSnd23Prm.Snd2LowAlrmStr(Idx01) = strBffrSoundAlrmLo(Idx01)
            Next Idx01

            strBffrSoundAlrmHi = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            For Idx01 = 0 To strBffrSoundAlrmHi.Length - 1
                CnfgSnd23Prm.Snd2HighAlrmStr(Idx01) = strBffrSoundAlrmHi(Idx01)
            Next Idx01

        Catch ex As Exception

            If False Then
                MsgBox("GetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills sound 4's settings from the _Snd4 controls into the Snd3 fields of CnfgSnd23Prm, next
    ''' to the fields sound 3 writes. The two methods touch separate fields of the shared object.
    ''' </summary>
    Private Sub GetPageSnd4Config()
        Try
            Dim Idx01 As Integer
            Dim SndParSet As SndTypDataPars, SndParData As UShort
            Dim strBffrSoundName As Byte()
            Dim strBffrSoundAlrmLo As Byte()
            Dim strBffrSoundAlrmHi As Byte()

            '...Sound Type Parameters
            SndParSet.SndTyp = CmbBx_SndTyp_Snd4.SelectedIndex
            SndParSet.UnUsed = 0
            SndParSet.AlarmLvl = CmbBx_AlrmTyp_Snd4.SelectedIndex
            SndParSet.AlarmHnd = CmbBx_AlrmHndl_Snd4.SelectedIndex
            SndParSet.AlarmOpn = CmbBx_OpnAlrm_Snd4.SelectedIndex
            '...Sound Alarm  Min. condition Enable/Disable
            If ChckBx_LowAlrmEnb_Snd4.Checked Then
                SndParSet.LoAlrm = 1
                ' The tenths scaling, the Short range and the clear-to-zero rule match the other
                ' sound pages.
                CnfgSnd23Prm.Snd3LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd4.Value * 10)
            Else
                SndParSet.LoAlrm = 0
                CnfgSnd23Prm.Snd3LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd4.Checked Then
                SndParSet.LoWarn = 1
                CnfgSnd23Prm.Snd3LowWarnLim = CShort(NumUpDwn_LowWarn_Snd4.Value * 10)
            Else
                SndParSet.LoWarn = 0
                CnfgSnd23Prm.Snd3LowWarnLim = 0
            End If
            '...Sound Alarm  Max. condition Enable/Disable
            If ChckBx_HighAlrmEnb_Snd4.Checked Then
                SndParSet.HiAlrm = 1
                CnfgSnd23Prm.Snd3HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd4.Value * 10)
            Else
                SndParSet.HiAlrm = 0
                CnfgSnd23Prm.Snd3HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd4.Checked Then
                SndParSet.HiWarn = 1
                CnfgSnd23Prm.Snd3HighWarnLim = CShort(NumUpDwn_HighWarn_Snd4.Value * 10)
            Else
                SndParSet.HiWarn = 0
                CnfgSnd23Prm.Snd3HighWarnLim = 0
            End If
            ' Packing happens after the four check-box branches, which is the order the other
            ' sound methods also depend on.
            SndParData = RevParseSndData(SndParSet)
            CnfgSnd23Prm.Snd3TypParam = SndParData

            '...Sound Table get Parameters
            For Idx01 = 0 To 15
                ' Sound 4 reads SndTable row 3, again two columns per row into 32 consecutive
                ' slots.
                CnfgSnd23Prm.Snd3Table(2 * Idx01) = SndTable(3, Idx01, 0)
                CnfgSnd23Prm.Snd3Table(2 * Idx01 + 1) = SndTable(3, Idx01, 1)
            Next Idx01

            '...Sound Name, Alarm etc. get Parameters
            FlushToChr(CnfgSnd23Prm.Snd3NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd3HighAlrmStr, " "c)

            ' An over-long name stops the copy here, with the alarm texts left as the flush set
            ' them.
            strBffrSoundName = StrToChr(MskdTxtBx_SndName_Snd4.Text)
            For Idx01 = 0 To strBffrSoundName.Length - 1
                CnfgSnd23Prm.Snd3NameStr(Idx01) = strBffrSoundName(Idx01)
            Next Idx01

            strBffrSoundAlrmLo = StrToChr(MskdTxtBx_LowAlrm_Snd4.Text)
            For Idx01 = 0 To strBffrSoundAlrmLo.Length - 1
                CnfgSnd23Prm.Snd3LowAlrmStr(Idx01) = strBffrSoundAlrmLo(Idx01)
            Next Idx01

            strBffrSoundAlrmHi = StrToChr(MskdTxtBx_HighAlrm_Snd4.Text)
            For Idx01 = 0 To strBffrSoundAlrmHi.Length - 1
                CnfgSnd23Prm.Snd3HighAlrmStr(Idx01) = strBffrSoundAlrmHi(Idx01)
            Next Idx01


        Catch ex As Exception

            If False Then
                MsgBox("GetPageSnd4Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills sound 5's settings from the _Snd5 controls into the Snd4 fields of CnfgSnd45Prm. Only
    ''' sound 5 writes to this object.
    ''' </summary>
    Private Sub GetPageSnd5Config()
        Try
            Dim Idx01 As Integer
            Dim SndParSet As SndTypDataPars, SndParData As UShort
            Dim strBffrSoundName As Byte()
            Dim strBffrSoundAlrmLo As Byte()
            Dim strBffrSoundAlrmHi As Byte()

            '...Sound Type Parameters
            SndParSet.SndTyp = CmbBx_SndTyp_Snd5.SelectedIndex
            SndParSet.UnUsed = 0
            SndParSet.AlarmLvl = CmbBx_AlrmTyp_Snd5.SelectedIndex
            SndParSet.AlarmHnd = CmbBx_AlrmHndl_Snd5.SelectedIndex
            SndParSet.AlarmOpn = CmbBx_OpnAlrm_Snd5.SelectedIndex
            '...Sound Alarm  Min. condition Enable/Disable
            If ChckBx_LowAlrmEnb_Snd5.Checked Then
                SndParSet.LoAlrm = 1
                ' The same tenths scaling and range apply here. For example, -12.5 is stored as
                ' -125.
                CnfgSnd45Prm.Snd4LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd5.Value * 10)
            Else
                SndParSet.LoAlrm = 0
                CnfgSnd45Prm.Snd4LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd5.Checked Then
                SndParSet.LoWarn = 1
                CnfgSnd45Prm.Snd4LowWarnLim = CShort(NumUpDwn_LowWarn_Snd5.Value * 10)
            Else
                SndParSet.LoWarn = 0
                CnfgSnd45Prm.Snd4LowWarnLim = 0
            End If
            '...Sound Alarm  Max. condition Enable/Disable
            If ChckBx_HighAlrmEnb_Snd5.Checked Then
                SndParSet.HiAlrm = 1
                CnfgSnd45Prm.Snd4HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd5.Value * 10)
            Else
                SndParSet.HiAlrm = 0
                CnfgSnd45Prm.Snd4HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd5.Checked Then
                SndParSet.HiWarn = 1
                CnfgSnd45Prm.Snd4HighWarnLim = CShort(NumUpDwn_HighWarn_Snd5.Value * 10)
            Else
                SndParSet.HiWarn = 0
                CnfgSnd45Prm.Snd4HighWarnLim = 0
            End If

            ' Snd4TypParam receives the packed word once all the flags above have been set from
            ' the page.
            SndParData = RevParseSndData(SndParSet)
            CnfgSnd45Prm.Snd4TypParam = SndParData

            '...Sound Table get Parameters
            For Idx01 = 0 To 15
                ' Sound 5 reads the last SndTable row, index 4, into Snd4Table using the same 2i
                ' and 2i+1 slot layout.
                CnfgSnd45Prm.Snd4Table(2 * Idx01) = SndTable(4, Idx01, 0)
                CnfgSnd45Prm.Snd4Table(2 * Idx01 + 1) = SndTable(4, Idx01, 1)
            Next Idx01
            '...Sound Name, Alarm etc. get Parameters
            FlushToChr(CnfgSnd45Prm.Snd4NameStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd4LowAlrmStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd4HighAlrmStr, " "c)


            ' The name and alarm texts are copied over the flushed Snd4 buffers. If one copy
            ' fails, the texts after it keep their flushed contents.
            strBffrSoundName = StrToChr(MskdTxtBx_SndName_Snd5.Text)
            For Idx01 = 0 To strBffrSoundName.Length - 1
                CnfgSnd45Prm.Snd4NameStr(Idx01) = strBffrSoundName(Idx01)
            Next Idx01

            strBffrSoundAlrmLo = StrToChr(MskdTxtBx_LowAlrm_Snd5.Text)
            For Idx01 = 0 To strBffrSoundAlrmLo.Length - 1
                CnfgSnd45Prm.Snd4LowAlrmStr(Idx01) = strBffrSoundAlrmLo(Idx01)
            Next Idx01

            strBffrSoundAlrmHi = StrToChr(MskdTxtBx_HighAlrm_Snd5.Text)
            For Idx01 = 0 To strBffrSoundAlrmHi.Length - 1
                CnfgSnd45Prm.Snd4HighAlrmStr(Idx01) = strBffrSoundAlrmHi(Idx01)
            Next Idx01

        Catch ex As Exception

            If False Then
                MsgBox("GetPageSnd5Config() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
#End Region
End Class
End Namespace
