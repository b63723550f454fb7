' Reads the configuration pages of the form into shared parameter structures. Output function
' combo boxes go into CnfgIOPrm.DigOUTParam, and the three sensor pages go into CnfgSnd01Prm and
' CnfgSnd23Prm. Each sensor page reader builds a SndTypDataPars from its controls and packs it
' into one 16-bit word with RevParseSndData. It then copies that sensor's slice of SndTable and
' blanks each text buffer with FlushToChr before copying in the bytes from StrToChr.
' ParseInputData/RevParseInputData and ParseSndData/RevParseSndData are matching unpack/pack pairs
' over 16-bit layouts. Every method catches its own exceptions and shows a message box only when
' ENABLE_DEBUG_PRINT is True.
Option Strict Off
Option Explicit On

Imports DTLogoDLL
Imports DTLogoDLL.DT_Logo_Instrument.InstrumentErrors

Imports System.Management
Imports System.Data.SqlClient

Imports DataGridViewAutoFilter
Imports System.Drawing.Printing

Namespace D9001D

    Partial Public Class MainFrm_D500LiteMK2
        Inherits System.Windows.Forms.Form

#Region "        Designer Controled GUI Handlers "

        ''' <summary>
        ''' Stores each standard output's selected function, as its combo box index, in DigOUTParam
        ''' slots 0 to 3. If a conversion throws (a SelectedIndex of -1 cannot become a UShort), the
        ''' handler ends the method, so later slots keep whatever they held before.
        ''' </summary>
        Private Sub GetPageStdOutConfig()
            Try

                'OutputFunc
                CnfgIOPrm.DigOUTParam(0) = CUShort(CmbBx_Cnfg_Fnc_DigOUT01.SelectedIndex)
                ' The slot number is the output position; the stored value is only the list
                ' position of the chosen item, so reordering the combo box items changes the saved
                ' codes.
                CnfgIOPrm.DigOUTParam(1) = CUShort(CmbBx_Cnfg_Fnc_DigOUT02.SelectedIndex)
                CnfgIOPrm.DigOUTParam(2) = CUShort(CmbBx_Cnfg_Fnc_DigOUT03.SelectedIndex)
                CnfgIOPrm.DigOUTParam(3) = CUShort(CmbBx_Cnfg_Fnc_DigOUT04.SelectedIndex)

            Catch ex As Exception
                ' Errors are reported only in debug builds of the flag; otherwise they are
                ' silently swallowed and the caller is not told the read stopped early.
                If (ENABLE_DEBUG_PRINT = True) Then MsgBox("GetPageStdOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End Sub

        ''' <summary>
        ''' Fills DigOUTParam slots 8 through 39 from the extended output page; slots 4 to 7 are not
        ''' touched here. Combo box names do not follow slot order, so the mapping below, not the
        ''' control number, decides which slot each control feeds.
        ''' </summary>
        Private Sub GetPageExtOutConfig()
            Try

                'OutputFunc
                CnfgIOPrm.DigOUTParam(8) = CUShort(CmbBx_Cnfg_Fnc_DigOUT07.SelectedIndex)
                ' Control names skip from DigOUT07 to DigOUT8 while the slots run on
                ' consecutively, so slot 9 takes the control numbered 8.
                CnfgIOPrm.DigOUTParam(9) = CUShort(CmbBx_Cnfg_Fnc_DigOUT8.SelectedIndex)
                CnfgIOPrm.DigOUTParam(10) = CUShort(CmbBx_Cnfg_Fnc_DigOUT9.SelectedIndex)
                CnfgIOPrm.DigOUTParam(11) = CUShort(CmbBx_Cnfg_Fnc_DigOUT10.SelectedIndex)
                CnfgIOPrm.DigOUTParam(12) = CUShort(CmbBx_Cnfg_Fnc_DigOUT11.SelectedIndex)
                CnfgIOPrm.DigOUTParam(13) = CUShort(CmbBx_Cnfg_Fnc_DigOUT12.SelectedIndex)
                CnfgIOPrm.DigOUTParam(14) = CUShort(CmbBx_Cnfg_Fnc_DigOUT13.SelectedIndex)
                CnfgIOPrm.DigOUTParam(15) = CUShort(CmbBx_Cnfg_Fnc_DigOUT14.SelectedIndex)

                ' DigOUT37 is placed between DigOUT14 and DigOUT15 in slot order, not at the end.
                CnfgIOPrm.DigOUTParam(16) = CUShort(CmbBx_Cnfg_Fnc_DigOUT37.SelectedIndex)

                CnfgIOPrm.DigOUTParam(17) = CUShort(CmbBx_Cnfg_Fnc_DigOUT15.SelectedIndex)
                CnfgIOPrm.DigOUTParam(18) = CUShort(CmbBx_Cnfg_Fnc_DigOUT16.SelectedIndex)
                ' This slot's index comes from the HarmChnIxMax constant rather than a literal, so
                ' changing that constant moves where this combo box's value is stored.
                CnfgIOPrm.DigOUTParam(HarmChnIxMax) = CUShort(CmbBx_Cnfg_Fnc_DigOUT17.SelectedIndex)
                CnfgIOPrm.DigOUTParam(20) = CUShort(CmbBx_Cnfg_Fnc_DigOUT18.SelectedIndex)
                CnfgIOPrm.DigOUTParam(21) = CUShort(CmbBx_Cnfg_Fnc_DigOUT19.SelectedIndex)
                CnfgIOPrm.DigOUTParam(22) = CUShort(CmbBx_Cnfg_Fnc_DigOUT20.SelectedIndex)
                CnfgIOPrm.DigOUTParam(23) = CUShort(CmbBx_Cnfg_Fnc_DigOUT21.SelectedIndex)
                CnfgIOPrm.DigOUTParam(24) = CUShort(CmbBx_Cnfg_Fnc_DigOUT22.SelectedIndex)

                ' As with DigOUT37, DigOUT38 sits in the middle of the sequence, between DigOUT22
                ' and DigOUT23.
                CnfgIOPrm.DigOUTParam(25) = CUShort(CmbBx_Cnfg_Fnc_DigOUT38.SelectedIndex)

                CnfgIOPrm.DigOUTParam(26) = CUShort(CmbBx_Cnfg_Fnc_DigOUT23.SelectedIndex)
                CnfgIOPrm.DigOUTParam(27) = CUShort(CmbBx_Cnfg_Fnc_DigOUT24.SelectedIndex)
                CnfgIOPrm.DigOUTParam(28) = CUShort(CmbBx_Cnfg_Fnc_DigOUT25.SelectedIndex)
                CnfgIOPrm.DigOUTParam(29) = CUShort(CmbBx_Cnfg_Fnc_DigOUT26.SelectedIndex)
                CnfgIOPrm.DigOUTParam(30) = CUShort(CmbBx_Cnfg_Fnc_DigOUT27.SelectedIndex)
                CnfgIOPrm.DigOUTParam(31) = CUShort(CmbBx_Cnfg_Fnc_DigOUT28.SelectedIndex)
                CnfgIOPrm.DigOUTParam(32) = CUShort(CmbBx_Cnfg_Fnc_DigOUT29.SelectedIndex)
                CnfgIOPrm.DigOUTParam(33) = CUShort(CmbBx_Cnfg_Fnc_DigOUT30.SelectedIndex)

                CnfgIOPrm.DigOUTParam(34) = CUShort(CmbBx_Cnfg_Fnc_DigOUT31.SelectedIndex)
                CnfgIOPrm.DigOUTParam(35) = CUShort(CmbBx_Cnfg_Fnc_DigOUT32.SelectedIndex)
                CnfgIOPrm.DigOUTParam(36) = CUShort(CmbBx_Cnfg_Fnc_DigOUT33.SelectedIndex)
                CnfgIOPrm.DigOUTParam(37) = CUShort(CmbBx_Cnfg_Fnc_DigOUT34.SelectedIndex)
                CnfgIOPrm.DigOUTParam(38) = CUShort(CmbBx_Cnfg_Fnc_DigOUT35.SelectedIndex)
                CnfgIOPrm.DigOUTParam(39) = CUShort(CmbBx_Cnfg_Fnc_DigOUT36.SelectedIndex)

            Catch ex As Exception
                ' Same handling as the standard page: an exception leaves every slot after the
                ' failing one unchanged.
                If (ENABLE_DEBUG_PRINT = True) Then MsgBox("GetPageExtOutConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End Sub

        ''' <summary>
        ''' Reads sensor page 1 into the Snd0 fields of CnfgSnd01Prm: limits, packed type word,
        ''' calibration table and three text buffers. The packed word is written only after all four
        ''' limit checks, so an exception in a limit step leaves the previous Snd0TypParam in place.
        ''' </summary>
        Private Sub GetPageSnd1Config()
            Dim SndDatPars As SndTypDataPars
            Dim MskObj() As Byte
            Dim Indx As Integer
            Dim QuestVal As Boolean

            Try

                ' Combo box indexes are assigned straight into the bit fields; RevParseSndData
                ' masks each one to its width, so an index beyond a field's range loses its high
                ' bits.
                SndDatPars.SndTyp = CmbBx_SndTyp_Snd1.SelectedIndex               'Sensor Type
                SndDatPars.UnUsed = 0                                           'not used
                SndDatPars.AlarmLvl = CmbBx_AlrmTyp_Snd1.SelectedIndex               'Alarm Level
                SndDatPars.AlarmHnd = CmbBx_AlrmHndl_Snd1.SelectedIndex              'Alarm Handling
                SndDatPars.AlarmOpn = CmbBx_OpnAlrm_Snd1.SelectedIndex               'Alarm Open/Close Type

                ' Each limit follows the same rule: when its check box is on, the flag bit is 1
                ' and the spin box value is stored in tenths. When it is off, both flag and limit
                ' are stored as 0.
                QuestVal = ChckBx_LowAlrmEnb_Snd1.Checked
                If (QuestVal = True) Then
                    SndDatPars.LoAlrm = 1                                           'LowAlarm Enabled
                    ' The value times 10 keeps one decimal place in a Short, e.g. 12.5 becomes
                    ' 125. CShort rounds, so 12.34 gives 123.4 and is stored as 123. Values beyond
                    ' the Short range throw and end the method.
                    CnfgSnd01Prm.Snd0LowAlrmLim = CShort((NumUpDwn_LowAlrm_Snd1.Value * 10))                 'LowAlarm Limit
                Else
                    SndDatPars.LoAlrm = 0                                           'LowAlarm Disabled
                    CnfgSnd01Prm.Snd0LowAlrmLim = 0                                 'LowAlarm Limit
                End If

                QuestVal = ChckBx_LowWarnEnb_Snd1.Checked
                If (QuestVal = True) Then
                    SndDatPars.LoWarn = 1                                           'LoWarning Enabled
                    CnfgSnd01Prm.Snd0LowWarnLim = CShort((NumUpDwn_LowWarn_Snd1.Value * 10))                'LowWarning Limit
                Else
                    SndDatPars.LoWarn = 0                                           'LoWarning Disabled
                    CnfgSnd01Prm.Snd0LowWarnLim = 0                                 'LowWarning Limit
                End If

                QuestVal = ChckBx_HighAlrmEnb_Snd1.Checked
                If (QuestVal = True) Then
                    SndDatPars.HiAlrm = 1                                           'HighAlarm Enabled
                    CnfgSnd01Prm.Snd0HighAlrmLim = CShort((NumUpDwn_HighAlrm_Snd1.Value * 10))                'HighAlarm Limit
                Else
                    SndDatPars.HiAlrm = 0                                           'HighAlarm Disabled
                    CnfgSnd01Prm.Snd0HighAlrmLim = 0                                'HighAlarm Limit
                End If

                QuestVal = ChckBx_HighWarnEnb_Snd1.Checked
                If (QuestVal = True) Then
                    SndDatPars.HiWarn = 1                                           'HighWarning Enabled
                    CnfgSnd01Prm.Snd0HighWarnLim = CShort((NumUpDwn_HighWarn_Snd1.Value * 10))                'HighWarning Limit
                Else
                    SndDatPars.HiWarn = 0                                           'HighWarning Disabled
                    CnfgSnd01Prm.Snd0HighWarnLim = 0                                'HighWarning Limit
                End If

                ' Example: sensor type index 2, alarm handling 1, low alarm and high warning
                ' enabled, everything else 0 packs to 2 + 256 + 4096 + 32768 = 37122.
                CnfgSnd01Prm.Snd0TypParam = RevParseSndData(SndDatPars)

                'Send Sensor Table Values Param
                For Indx = 0 To 15
                    ' Sensor 0's sixteen table rows are flattened into interleaved pairs, column 0
                    ' then column 1, so row 3 lands in elements 6 and 7. Snd0Table must hold at
                    ' least 32 entries.
                    CnfgSnd01Prm.Snd0Table(2 * Indx) = SndTable(0, Indx, 0)
                    CnfgSnd01Prm.Snd0Table(2 * Indx + 1) = SndTable(0, Indx, 1)
                Next

                ' Blanking all three buffers with spaces first means a shorter new text leaves
                ' trailing spaces rather than characters left from a longer previous text.
                FlushToChr(CnfgSnd01Prm.Snd0NameStr, " "c)
                FlushToChr(CnfgSnd01Prm.Snd0LowAlrmStr, " "c)
                FlushToChr(CnfgSnd01Prm.Snd0HighAlrmStr, " "c)

                'SendSensor Name Param
                MskObj = StrToChr(MskdTxtBx_SndName_Snd1.Text)
                ' Bytes are copied over the start of the buffer. The text must not be longer than
                ' Snd0NameStr, or the index goes out of range and the method ends here, skipping
                ' the alarm texts.
                For Indx = 0 To MskObj.Length - 1
                    CnfgSnd01Prm.Snd0NameStr(Indx) = MskObj(Indx)
                Next

                'SendSensor Low Alarm Name Param
                MskObj = StrToChr(MskdTxtBx_LowAlrm_Snd1.Text)
                For Indx = 0 To MskObj.Length - 1
                    CnfgSnd01Prm.Snd0LowAlrmStr(Indx) = MskObj(Indx)
                Next

                'SendSensor High Alarm Name Param
                MskObj = StrToChr(MskdTxtBx_HighAlrm_Snd1.Text)
                For Indx = 0 To MskObj.Length - 1
                    CnfgSnd01Prm.Snd0HighAlrmStr(Indx) = MskObj(Indx)
                Next

            Catch ex As Exception
                ' The flag is copied into QuestVal and then tested, which has the same effect as
                ' the direct test used in the output page readers.
                QuestVal = ENABLE_DEBUG_PRINT
                If (QuestVal = True) Then MsgBox("GetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End Sub

        ''' <summary>
        ''' Same steps as GetPageSnd1Config, but page 2 feeds the Snd1 fields of CnfgSnd01Prm and
        ''' row 1 of SndTable. Page and field numbering differ by one.
        ''' </summary>
        Private Sub GetPageSnd2Config()
            Dim SndDatPars As SndTypDataPars
            Dim MskObj() As Byte
            Dim Indx As Integer
            Dim QuestVal As Boolean

            Try

                SndDatPars.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex               'Sensor Type
                SndDatPars.UnUsed = 0                                           'not used
                SndDatPars.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex               'Alarm Level
                SndDatPars.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex              'Alarm Handling
                SndDatPars.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex               'Alarm Open/Close Type

                QuestVal = ChckBx_LowAlrmEnb_Snd2.Checked
                If (QuestVal = True) Then
                    SndDatPars.LoAlrm = 1                                           'LowAlarm Enabled
                    ' Limit stored in tenths as on page 1, e.g. 7.5 becomes 75; a disabled limit
                    ' is stored as 0.
                    CnfgSnd01Prm.Snd1LowAlrmLim = CShort((NumUpDwn_LowAlrm_Snd2.Value * 10))                 'LowAlarm Limit
                Else
                    SndDatPars.LoAlrm = 0                                           'LowAlarm Disabled
                    CnfgSnd01Prm.Snd1LowAlrmLim = 0                                 'LowAlarm Limit
                End If

                QuestVal = ChckBx_LowWarnEnb_Snd2.Checked
                If (QuestVal = True) Then
                    SndDatPars.LoWarn = 1                                           'LoWarning Enabled
                    CnfgSnd01Prm.Snd1LowWarnLim = CShort((NumUpDwn_LowWarn_Snd2.Value * 10))                'LowWarning Limit
                Else
                    SndDatPars.LoWarn = 0                                           'LoWarning Disabled
                    CnfgSnd01Prm.Snd1LowWarnLim = 0                                 'LowWarning Limit
                End If

                QuestVal = ChckBx_HighAlrmEnb_Snd2.Checked
                If (QuestVal = True) Then
                    SndDatPars.HiAlrm = 1                                           'HighAlarm Enabled
                    CnfgSnd01Prm.Snd1HighAlrmLim = CShort((NumUpDwn_HighAlrm_Snd2.Value * 10))                'HighAlarm Limit
                Else
                    SndDatPars.HiAlrm = 0                                           'HighAlarm Disabled
                    CnfgSnd01Prm.Snd1HighAlrmLim = 0                                'HighAlarm Limit
                End If

                QuestVal = ChckBx_HighWarnEnb_Snd2.Checked
                If (QuestVal = True) Then
                    SndDatPars.HiWarn = 1                                           'HighWarning Enabled
                    CnfgSnd01Prm.Snd1HighWarnLim = CShort((NumUpDwn_HighWarn_Snd2.Value * 10))                'HighWarning Limit
                Else
                    SndDatPars.HiWarn = 0                                           'HighWarning Disabled
                    CnfgSnd01Prm.Snd1HighWarnLim = 0                                'HighWarning Limit
                End If

                ' Packed with the same bit layout as sensor 1, so ParseSndData can unpack any of
                ' the three sensor words.
                CnfgSnd01Prm.Snd1TypParam = RevParseSndData(SndDatPars)

                'Send Sensor Table Values Param
                For Indx = 0 To 15
                    ' Uses SndTable's first index 1, so page 2's table comes from the second
                    ' sensor slice.
                    CnfgSnd01Prm.Snd1Table(2 * Indx) = SndTable(1, Indx, 0)
                    CnfgSnd01Prm.Snd1Table(2 * Indx + 1) = SndTable(1, Indx, 1)
                Next

                FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
                FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
                FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)

                'SendSensor Name Param
                MskObj = StrToChr(MskdTxtBx_SndName_Snd2.Text)
                For Indx = 0 To MskObj.Length - 1
                    CnfgSnd01Prm.Snd1NameStr(Indx) = MskObj(Indx)
                Next

                'SendSensor Low Alarm Name Param
                MskObj = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
                For Indx = 0 To MskObj.Length - 1
                    CnfgSnd01Prm.Snd1LowAlrmStr(Indx) = MskObj(Indx)
                Next

                'SendSensor High Alarm Name Param
                MskObj = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
                For Indx = 0 To MskObj.Length - 1
                    CnfgSnd01Prm.Snd1HighAlrmStr(Indx) = MskObj(Indx)
                Next

            Catch ex As Exception
                QuestVal = ENABLE_DEBUG_PRINT
                If (QuestVal = True) Then MsgBox("GetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End Sub

        ''' <summary>
        ''' Page 3 is the first sensor stored in the second structure: it writes the Snd2 fields of
        ''' CnfgSnd23Prm and uses SndTable slice 2, otherwise following the page 1 steps exactly.
        ''' </summary>
        Private Sub GetPageSnd3Config()
            Dim SndDatPars As SndTypDataPars
            Dim MskObj() As Byte
            Dim Indx As Integer
            Dim QuestVal As Boolean

            Try

                SndDatPars.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex               'Sensor Type
                SndDatPars.UnUsed = 0                                           'not used
                SndDatPars.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex               'Alarm Level
                SndDatPars.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex              'Alarm Handling
                SndDatPars.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex               'Alarm Open/Close Type

                QuestVal = ChckBx_LowAlrmEnb_Snd3.Checked
                If (QuestVal = True) Then
                    SndDatPars.LoAlrm = 1                                           'LowAlarm Enabled
                    ' CnfgSnd23Prm rather than CnfgSnd01Prm; a copy of page 2's code that kept the
                    ' old structure would overwrite sensor 2's settings instead.
                    CnfgSnd23Prm.Snd2LowAlrmLim = CShort((NumUpDwn_LowAlrm_Snd3.Value * 10))                 'LowAlarm Limit
                Else
                    SndDatPars.LoAlrm = 0                                           'LowAlarm Disabled
                    CnfgSnd23Prm.Snd2LowAlrmLim = 0                                 'LowAlarm Limit
                End If

                QuestVal = ChckBx_LowWarnEnb_Snd3.Checked
                If (QuestVal = True) Then
                    SndDatPars.LoWarn = 1                                           'LoWarning Enabled
                    CnfgSnd23Prm.Snd2LowWarnLim = CShort((NumUpDwn_LowWarn_Snd3.Value * 10))                'LowWarning Limit
                Else
                    SndDatPars.LoWarn = 0                                           'LoWarning Disabled
                    CnfgSnd23Prm.Snd2LowWarnLim = 0                                 'LowWarning Limit
                End If

                QuestVal = ChckBx_HighAlrmEnb_Snd3.Checked
                If (QuestVal = True) Then
                    SndDatPars.HiAlrm = 1                                           'HighAlarm Enabled
                    CnfgSnd23Prm.Snd2HighAlrmLim = CShort((NumUpDwn_HighAlrm_Snd3.Value * 10))                'HighAlarm Limit
                Else
                    SndDatPars.HiAlrm = 0                                           'HighAlarm Disabled
                    CnfgSnd23Prm.Snd2HighAlrmLim = 0                                'HighAlarm Limit
                End If

                QuestVal = ChckBx_HighWarnEnb_Snd3.Checked
                If (QuestVal = True) Then
                    SndDatPars.HiWarn = 1                                           'HighWarning Enabled
                    CnfgSnd23Prm.Snd2HighWarnLim = CShort((NumUpDwn_HighWarn_Snd3.Value * 10))                'HighWarning Limit
                Else
                    SndDatPars.HiWarn = 0                                           'HighWarning Disabled
                    CnfgSnd23Prm.Snd2HighWarnLim = 0                                'HighWarning Limit
                End If

                CnfgSnd23Prm.Snd2TypParam = RevParseSndData(SndDatPars)

                'Send Sensor Table Values Param
                For Indx = 0 To 15
                    ' Interleaves slice 2 of SndTable into Snd2Table, two entries per row, 32
                    ' entries in all.
                    CnfgSnd23Prm.Snd2Table(2 * Indx) = SndTable(2, Indx, 0)
                    CnfgSnd23Prm.Snd2Table(2 * Indx + 1) = SndTable(2, Indx, 1)
                Next

                FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
                FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
                FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)

                'SendSensor Name Param
                MskObj = StrToChr(MskdTxtBx_SndName_Snd3.Text)
                For Indx = 0 To MskObj.Length - 1
                    CnfgSnd23Prm.Snd2NameStr(Indx) = MskObj(Indx)
                Next

                'SendSensor Low Alarm Name Param
                MskObj = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
                For Indx = 0 To MskObj.Length - 1
                    CnfgSnd23Prm.Snd2LowAlrmStr(Indx) = MskObj(Indx)
                Next

                'SendSensor High Alarm Name Param
                MskObj = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
                For Indx = 0 To MskObj.Length - 1
                    CnfgSnd23Prm.Snd2HighAlrmStr(Indx) = MskObj(Indx)
                Next

            Catch ex As Exception
                QuestVal = ENABLE_DEBUG_PRINT
                If (QuestVal = True) Then MsgBox("GetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
        End Sub

        ''' <summary>
        ''' Unpacks a 16-bit input configuration word into its seven fields, lowest bits first:
        ''' InpFunc bits 0-6, LatchTyp bit 7, AlarmTyp bits 8-9, SmplTyp bits 10-11, ContcTyp bit
        ''' 12, SwtchTyp bit 13 and InpDly bits 14-15. The widths add up to 16, so every bit belongs
        ''' to a field.
        ''' </summary>
        Private Function ParseInputData(ByVal Val As UShort) As INDataPars

            Dim Result As INDataPars
            Dim tmpVal As UShort

            Try

                tmpVal = Val

                ' Each step masks the lowest bits for the current field, then shifts them away so
                ' the next field starts at bit 0. Example: 16517 gives InpFunc 5, then 129 after
                ' the shift gives LatchTyp 1.
                Result.InpFunc = CUShort(tmpVal And 127)             'Input Function
                tmpVal = tmpVal >> 7
                Result.LatchTyp = CUShort(tmpVal And 1)              'Input Latch Type
                tmpVal = tmpVal >> 1
                Result.AlarmTyp = CUShort(tmpVal And 3)              'Alarm Output Type
                tmpVal = tmpVal >> 2
                Result.SmplTyp = CUShort(tmpVal And 3)               'Input Sampling Type
                tmpVal = tmpVal >> 2
                Result.ContcTyp = CUShort(tmpVal And 1)              'Input NO/NC Contact
                tmpVal = tmpVal >> 1
                Result.SwtchTyp = CUShort(tmpVal And 1)              'Input Switch Type
                tmpVal = tmpVal >> 1
                ' Continuing the 16517 example: the remaining value is 1 by now, so InpDly is 1
                ' and AlarmTyp, SmplTyp, ContcTyp and SwtchTyp are all 0.
                Result.InpDly = CUShort(tmpVal And 3)                'Input Delay Time

                ParseInputData = Result

            Catch ex As Exception
                If (ENABLE_DEBUG_PRINT = True) Then MsgBox("ParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

                'Input Function
                Result.InpFunc = 0
                'Input Latch Type
                Result.LatchTyp = 0
                'Alarm Output Type
                Result.AlarmTyp = 0
                'Input Sampling Type
                Result.SmplTyp = 0
                'Input NO/NC Contact
                Result.ContcTyp = 0
                'Input Switch Type
                Result.SwtchTyp = 0
                'Input Delay Time
                Result.InpDly = 0

                ' On any error the caller receives an all-zero structure, which cannot be told
                ' apart from a genuine input word of 0.
                ParseInputData = Result

            End Try
            Exit Function

        End Function

        ''' <summary>
        ''' Packs an INDataPars back into the 16-bit layout read by ParseInputData. For any word v,
        ''' packing the unpacked fields returns v, because the fields cover all 16 bits without
        ''' overlap.
        ''' </summary>
        Private Function RevParseInputData(ByVal Strctr As INDataPars) As UShort

            Dim Ret As UShort
            Dim tmpVal As UShort

            Try

                Ret = 0

                ' Shift binds tighter than And, so each line shifts a field into place and then
                ' masks it to its own bit range. A field value too wide for its slot is cut
                ' instead of spilling into the next field.
                tmpVal = Strctr.InpFunc And 127
                Ret += tmpVal                                        'Input Function

                ' Example: LatchTyp 1 gives 128, but LatchTyp 2 shifts to 256, which the mask 128
                ' clears, so it packs as 0.
                tmpVal = Strctr.LatchTyp << 7 And 128
                Ret += tmpVal                                        'Input Latch Type

                tmpVal = Strctr.AlarmTyp << 8 And 768
                Ret += tmpVal                                        'Alarm Output Type

                tmpVal = Strctr.SmplTyp << 10 And 3072
                Ret += tmpVal                                        'Input Sampling Type

                tmpVal = Strctr.ContcTyp << 12 And 4096
                Ret += tmpVal                                        'Input NO/NC Contact

                tmpVal = Strctr.SwtchTyp << 13 And 8192
                Ret += tmpVal                                        'Input Switch Type

                ' InpDly 3 gives 3 << 14 = 49152, the two top bits of the word; the UShort result
                ' leaves no room above them.
                tmpVal = Strctr.InpDly << 14 And 49152
                Ret += tmpVal                                        'Input Delay Time

                ' Since the masked ranges never overlap, adding the parts gives the same result as
                ' Or-ing them.
                RevParseInputData = Ret

            Catch ex As Exception
                If (ENABLE_DEBUG_PRINT = True) Then MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                RevParseInputData = 0
            End Try

            Exit Function

        End Function

        ''' <summary>
        ''' Unpacks a sensor type word into nine fields. SndTyp takes bits 0-3, UnUsed bits 4-6,
        ''' AlarmLvl bit 7, AlarmHnd bits 8-9 and AlarmOpn bits 10-11. LoAlrm, LoWarn, HiAlrm and
        ''' HiWarn take one bit each, 12 to 15. Example: 37122 gives SndTyp 2, AlarmHnd 1, LoAlrm 1
        ''' and HiWarn 1.
        ''' </summary>
        Private Function ParseSndData(ByVal Val As UShort) As SndTypDataPars

            Dim Result As SndTypDataPars
            Dim tmpVal As UShort

            Try

                tmpVal = Val

                ' Each field is masked and then shifted off, the same scheme as ParseInputData but
                ' with a four-bit field first.
                Result.SndTyp = CUShort(tmpVal And 15)               'Sensor Type
                tmpVal = tmpVal >> 4
                Result.UnUsed = CUShort(tmpVal And 7)                'Not Used
                tmpVal = tmpVal >> 3
                Result.AlarmLvl = CUShort(tmpVal And 1)              'Alarm Level
                tmpVal = tmpVal >> 1
                Result.AlarmHnd = CUShort(tmpVal And 3)              'Alarm Handling
                tmpVal = tmpVal >> 2
                Result.AlarmOpn = CUShort(tmpVal And 3)              'Alarm Open/Close Type
                tmpVal = tmpVal >> 2
                Result.LoAlrm = CUShort(tmpVal And 1)                'Low Alarm Enable/Disable
                tmpVal = tmpVal >> 1
                Result.LoWarn = CUShort(tmpVal And 1)                'Low Warning Enable/Disable
                tmpVal = tmpVal >> 1
                Result.HiAlrm = CUShort(tmpVal And 1)                'High Alarm Enable/Disable
                tmpVal = tmpVal >> 1
                ' HiWarn is the top bit, so any word of 32768 or more has the high warning flag
                ' set.
                Result.HiWarn = CUShort(tmpVal And 1)                'High Warning Enable/Disable

                ParseSndData = Result

            Catch ex As Exception
                If (ENABLE_DEBUG_PRINT = True) Then MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

                'Sensor Type
                Result.SndTyp = 0
                'Not Used
                Result.UnUsed = 0
                'Alarm Level
                Result.AlarmLvl = 0
                'Alarm Handling
                Result.AlarmHnd = 0
                'Alarm Open/Close Type
                Result.AlarmOpn = 0
                'Low Alarm Enable/Disable
                Result.LoAlrm = 0
                'Low Warning Enable/Disable
                Result.LoWarn = 0
                'High Alarm Enable/Disable
                Result.HiAlrm = 0
                'High Warning Enable/Disable
                Result.HiWarn = 0

                ' On any error every field is returned as 0, the same as unpacking a word of 0.
                ParseSndData = Result

            End Try
            Exit Function

        End Function

        ''' <summary>
        ''' Inverse of ParseSndData and used by the three sensor page readers. The mask on each line
        ''' bounds the field, so a combo box index larger than its field allows is cut to the field
        ''' width.
        ''' </summary>
        Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UShort

            Dim Ret As UShort
            Dim tmpVal As UShort

            Try

                Ret = 0

                tmpVal = Strctr.SndTyp And 15
                Ret += tmpVal                                        'Sensor Type

                ' The three UnUsed bits are still packed, so a nonzero UnUsed value survives a
                ' round trip through ParseSndData; the page readers always set it to 0.
                tmpVal = Strctr.UnUsed << 4 And 112
                Ret += tmpVal                                        'Not Used

                ' AlarmLvl has only one bit: index 1 gives 128, while index 2 shifts to 256, is
                ' cleared by the mask and packs as 0.
                tmpVal = Strctr.AlarmLvl << 7 And 128
                Ret += tmpVal                                        'Alarm Level

                tmpVal = Strctr.AlarmHnd << 8 And 768
                Ret += tmpVal                                        'Alarm Handling

                tmpVal = Strctr.AlarmOpn << 10 And 3072
                Ret += tmpVal                                        'Alarm Open/Close Type

                tmpVal = Strctr.LoAlrm << 12 And 4096
                Ret += tmpVal                                        'Low Alarm Enable/Disable

                tmpVal = Strctr.LoWarn << 13 And 8192
                Ret += tmpVal                                        'Low Warning Enable/Disable

                tmpVal = Strctr.HiAlrm << 14 And 16384
                Ret += tmpVal                                        'High Alarm Enable/Disable

                tmpVal = Strctr.HiWarn << 15 And 32768
                ' With all flags and fields at their maximum the total is 65535, so the sum never
                ' overflows the UShort.
                Ret += tmpVal                                        'High Warning Enable/Disable

                RevParseSndData = Ret

            Catch ex As Exception
                If (ENABLE_DEBUG_PRINT = True) Then MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                RevParseSndData = 0
            End Try

            Exit Function

        End Function

        ''' <summary>
        ''' Builds a string with one character per byte through Chr, so a fixed-size buffer padded
        ''' by FlushToChr yields a string with its trailing pad characters included. An empty buffer
        ''' gives "".
        ''' </summary>
        Private Function ChrToStr(ByVal ChrBuf() As Byte) As String

            Dim Indx As Integer
            Dim Ret As String

            Try
                Ret = ""
                For Indx = 0 To ChrBuf.Length - 1
                    ' Chr maps byte values above 127 through the current ANSI code page, so the
                    ' result for those bytes depends on the system settings.
                    Ret += Chr(ChrBuf(Indx))
                Next

                ChrToStr = Ret

            Catch ex As Exception
                If (ENABLE_DEBUG_PRINT = True) Then MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                ' A Nothing buffer makes ChrBuf.Length throw, which lands here and returns an
                ' empty string.
                ChrToStr = ""
            End Try

            Exit Function
        End Function

        ''' <summary>
        ''' Turns a string into one byte per character, the form the page readers copy into the
        ''' fixed text buffers. An empty string gives an empty array, since ReDim to -1 creates zero
        ''' elements.
        ''' </summary>
        Private Function StrToChr(ByVal LcdStr As String) As Byte()
            Dim Indx As Integer
            Dim RetVal As Byte
            Dim Ret() As Byte

            Try
                ' The array is sized up front to exactly the string length, so the byte count
                ' always equals the character count.
                ReDim Ret(LcdStr.Length - 1)

                For Indx = 1 To LcdStr.Length
                    ' Mid is 1-based, hence the loop from 1 and the store at Indx - 1. Asc returns
                    ' the ANSI code, and CByte throws if that code does not fit in a byte.
                    RetVal = CByte(Asc(Mid(LcdStr, Indx, 1)))
                    Ret(Indx - 1) = RetVal
                Next

                StrToChr = Ret
            Catch ex As Exception
                If (ENABLE_DEBUG_PRINT = True) Then MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                ReDim Ret(LcdStr.Length - 1)
                ' After a conversion failure the caller still gets an array of the right length,
                ' but filled with zeros from ReDim. Characters already converted are discarded.
                StrToChr = Ret
            End Try
            Exit Function
        End Function


        ''' <summary>
        ''' Overwrites every byte of the caller's array in place with the code of FlsChr. The page
        ''' readers use it to blank fixed text buffers before copying shorter text in.
        ''' </summary>
        Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
            Dim Indx As Integer
            Try
                For Indx = 0 To ChrBuf.Length - 1
                    ' The code is recomputed for each element; a Nothing array throws on Length
                    ' before any write and is only reported through the debug message.
                    ChrBuf(Indx) = CByte(Asc(FlsChr))
                Next
            Catch ex As Exception
                If (ENABLE_DEBUG_PRINT = True) Then MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End Try
            Exit Sub
        End Sub

#End Region

    End Class

End Namespace
