' Fills the form's configuration pages from parameter blocks already held in memory. The output
' function combos come from CnfgIOPrm.DigOUTParam, and three sender pages come from CnfgSnd01Prm
' and CnfgSnd23Prm. Each sender method decodes a packed type word with ParseSndData and copies a
' 32-entry table into slot 0, 1 or 2 of SndTable. It then resolves the input type name with
' CompareSender and shows the names, enable flags and limits. All sender methods share the scratch
' array SndUsr_Define, so each call overwrites what the previous one left there.
Imports D9001D.ModBusRam

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies DigOUTParam entries 0 to 3, in order, into the four standard output function combos,
    ''' passing each value through SetCmbBxIndex.
    ''' </summary>
    Private Sub SetPageStdOutConfig()
        
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))
    End Sub
    ''' <summary>
    ''' Pairs output function combos with DigOUTParam entries 8 to 39; entries 4 to 7 are not read
    ''' here. Pairing is by array position, not by the number in the control name, so DigOUT07 reads
    ''' entry 8. When adding or moving a control, keep the index of its slot rather than following
    ''' the name.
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
        ' The control numbers jump here: DigOUT37 takes entry 16, between DigOUT14 (entry 15) and
        ' DigOUT15 (entry 17).
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT37, CnfgIOPrm.DigOUTParam(16)) ' Rele Scada CMV

        ' inp1
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT15, CnfgIOPrm.DigOUTParam(17))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT16, CnfgIOPrm.DigOUTParam(18))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT17, CnfgIOPrm.DigOUTParam(19))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT18, CnfgIOPrm.DigOUTParam(20))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT19, CnfgIOPrm.DigOUTParam(21))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT20, CnfgIOPrm.DigOUTParam(22))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT21, CnfgIOPrm.DigOUTParam(23))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT22, CnfgIOPrm.DigOUTParam(24))

        'SIF
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT38, CnfgIOPrm.DigOUTParam(25))

        'A1-A8
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT23, CnfgIOPrm.DigOUTParam(26))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT24, CnfgIOPrm.DigOUTParam(27))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT25, CnfgIOPrm.DigOUTParam(28))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT26, CnfgIOPrm.DigOUTParam(29))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT27, CnfgIOPrm.DigOUTParam(30))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT28, CnfgIOPrm.DigOUTParam(31))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT29, CnfgIOPrm.DigOUTParam(32))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT30, CnfgIOPrm.DigOUTParam(33))

        'E1-E8
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT31, CnfgIOPrm.DigOUTParam(34))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT32, CnfgIOPrm.DigOUTParam(35))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT33, CnfgIOPrm.DigOUTParam(36))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT34, CnfgIOPrm.DigOUTParam(37))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT35, CnfgIOPrm.DigOUTParam(38))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT36, CnfgIOPrm.DigOUTParam(39))

    End Sub
#Region "SndListeTab"
    ''' <summary>
    ''' Loads sender 1 into its page from the Snd0 fields of CnfgSnd01Prm and keeps its table in
    ''' SndTable slot 0. The order of steps matters, because later steps read controls set by
    ''' earlier ones.
    ''' </summary>
    Private Sub SetPageSnd1Config()
        Dim ByteCnt As Integer
        Dim SndTypeVal As UShort
        Dim ShortTemp As Short
        Dim SndDataPars As SndTypDataPars
        Dim SndString As String

        Dim DecTrck As Decimal

        Try

            ' ParseSndData splits the packed word into the fields read below: SndTyp, AlarmLvl,
            ' AlarmHnd, AlarmOpn and the four limit enable flags.
            SndTypeVal = CnfgSnd01Prm.Snd0TypParam
            SndDataPars = ParseSndData(SndTypeVal)
            ' The type combo is set first because CompareSender is passed its SelectedIndex
            ' further down; moving this line after that call would match the table against the
            ' previously shown type.
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, SndDataPars.SndTyp)


            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, SndDataPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, SndDataPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, SndDataPars.AlarmOpn)

            ' Snd0Table is flat, and each pair of consecutive entries becomes one row: the even
            ' index goes to column 0 and the odd index to column 1. For example, ByteCnt = 3 takes
            ' entries 6 and 7, and the 16 rows use entries 0 to 31.
            For ByteCnt = 0 To 15
                SndUsr_Define(ByteCnt, 0) = CnfgSnd01Prm.Snd0Table(ByteCnt * 2)
                SndUsr_Define(ByteCnt, 1) = CnfgSnd01Prm.Snd0Table((ByteCnt * 2) + 1)
            Next
            ' The rows are copied on into slot 0 of SndTable, which keeps each sender's table
            ' apart. SndUsr_Define is left holding sender 1's data until another page loads.
            For ByteCnt = 0 To 15
                SndTable(0, ByteCnt, 0) = SndUsr_Define(ByteCnt, 0)
                SndTable(0, ByteCnt, 1) = SndUsr_Define(ByteCnt, 1)
            Next
            ' Runs with the same slot index that was just filled, after the table copy and before
            ' the limits are clamped against the trackbar Minimum and Maximum.
            SetMaxValSndCntrl(0)

            ' CompareSender receives the lookup dictionaries, the row count 16, the whole SndTable
            ' with slot 0, and the type index just selected. The returned string becomes the input
            ' type combo's selection.
            SndString = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = SndString
            ' Name and alarm texts are stored as character data and go through ChrToStr before
            ' being shown.
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' A box is checked only when its flag equals exactly 1; 0 or any other value clears
            ' it. These four boxes must be set before the limit blocks below, because those blocks
            ' test the boxes, not the parsed flags.
            If SndDataPars.LoAlrm = &H1 Then
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If
            If SndDataPars.LoWarn = &H1 Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If

            If SndDataPars.HiAlrm = &H1 Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If
            If SndDataPars.HiWarn = &H1 Then
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If
            ' When a box is unchecked, nothing writes its trackbar or up-down control, so that
            ' control keeps whatever it showed before.
            DecTrck = 0D
            ShortTemp = 0
            ' Stored limits are in tenths. The value is clamped into the trackbar range first
            ' because TrackBar.Value throws outside Minimum..Maximum; for example, with a range of
            ' 0 to 1000 a stored 1200 becomes 1000.
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                ShortTemp = CnfgSnd01Prm.Snd0LowAlrmLim
                If ShortTemp > CInt(TrckBr_LowAlrm_Snd1.Maximum) Then
                    ShortTemp = CShort(TrckBr_LowAlrm_Snd1.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_LowAlrm_Snd1.Minimum) Then
                    ShortTemp = CShort(TrckBr_LowAlrm_Snd1.Minimum)
                End If
                TrckBr_LowAlrm_Snd1.Value = ShortTemp
                ' Decimal division keeps the tenth exact, so a stored 253 shows as 25.3 and -15 as
                ' -1.5. The NumericUpDown is not clamped here; a value outside its own range
                ' throws, which jumps to the Catch and skips the remaining limits.
                DecTrck = CDec(ShortTemp)
                NumUpDwn_LowAlrm_Snd1.Value = (DecTrck / CDec(10))

            End If
            ' Same clamp and divide-by-ten steps for the low warning limit; the clamp uses the
            ' warning trackbar's own range.
            If ChckBx_LowWarnEnb_Snd1.Checked Then
                ShortTemp = CnfgSnd01Prm.Snd0LowWarnLim
                If ShortTemp > CInt(TrckBr_LowWarn_Snd1.Maximum) Then
                    ShortTemp = CShort(TrckBr_LowWarn_Snd1.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_LowWarn_Snd1.Minimum) Then
                    ShortTemp = CShort(TrckBr_LowWarn_Snd1.Minimum)
                End If
                TrckBr_LowWarn_Snd1.Value = ShortTemp
                DecTrck = CDec(ShortTemp)
                NumUpDwn_LowWarn_Snd1.Value = (DecTrck / CDec(10))
            End If
            ' The high alarm limit follows the same steps; a clamped value is what both controls
            ' end up showing, not the stored one.
            If ChckBx_HighAlrmEnb_Snd1.Checked Then

                ShortTemp = CnfgSnd01Prm.Snd0HighAlrmLim

                If ShortTemp > CInt(TrckBr_HighAlrm_Snd1.Maximum) Then
                    ShortTemp = CShort(TrckBr_HighAlrm_Snd1.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_HighAlrm_Snd1.Minimum) Then
                    ShortTemp = CShort(TrckBr_HighAlrm_Snd1.Minimum)
                End If
                TrckBr_HighAlrm_Snd1.Value = ShortTemp

                DecTrck = CDec(ShortTemp)
                NumUpDwn_HighAlrm_Snd1.Value = (DecTrck / CDec(10))

            End If
            ' The high warning limit is handled the same way and is the last step; an exception
            ' earlier in the Try leaves it unwritten.
            If ChckBx_HighWarnEnb_Snd1.Checked Then
                ShortTemp = CnfgSnd01Prm.Snd0HighWarnLim
                If ShortTemp > CInt(TrckBr_HighWarn_Snd1.Maximum) Then
                    ShortTemp = CShort(TrckBr_HighWarn_Snd1.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_HighWarn_Snd1.Minimum) Then
                    ShortTemp = CShort(TrckBr_HighWarn_Snd1.Minimum)
                End If
                TrckBr_HighWarn_Snd1.Value = ShortTemp

                DecTrck = CDec(ShortTemp)
                NumUpDwn_HighWarn_Snd1.Value = (DecTrck / CDec(10))
            End If

        Catch ex As Exception
            ' Errors are reported only when MentorDebugEna is set. Otherwise the page stays partly
            ' filled and no message appears.
            If MentorDebugEna Then
                MsgBox("SetPageSnd1Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Follows the same sequence as SetPageSnd1Config for sender 2. It reads the Snd1 fields of
    ''' CnfgSnd01Prm, because fields are numbered from 0 and pages from 1, and stores the table in
    ''' SndTable slot 1.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Dim ByteCnt As Integer
        Dim SndTypeVal As UShort
        Dim ShortTemp As Short
        Dim SndDataPars As SndTypDataPars
        Dim SndString As String

        Dim DecTrck As Decimal

        Try

            SndTypeVal = CnfgSnd01Prm.Snd1TypParam
            SndDataPars = ParseSndData(SndTypeVal)

            ' Must stay before CompareSender, which reads this combo's SelectedIndex.
            SetCmbBxIndex(CmbBx_SndTyp_Snd2, SndDataPars.SndTyp)


            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, SndDataPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, SndDataPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, SndDataPars.AlarmOpn)

            ' Entries 2n and 2n+1 of Snd1Table become row n, so row 15 takes entries 30 and 31.
            For ByteCnt = 0 To 15
                SndUsr_Define(ByteCnt, 0) = CnfgSnd01Prm.Snd1Table(ByteCnt * 2)
                SndUsr_Define(ByteCnt, 1) = CnfgSnd01Prm.Snd1Table((ByteCnt * 2) + 1)
            Next
            ' This overwrites only slot 1; the slot 0 copy made by SetPageSnd1Config is untouched.
            For ByteCnt = 0 To 15
                SndTable(1, ByteCnt, 0) = SndUsr_Define(ByteCnt, 0)
                SndTable(1, ByteCnt, 1) = SndUsr_Define(ByteCnt, 1)
            Next
            SetMaxValSndCntrl(1)

            ' The slot index passed here (1) must match the slot filled above and the one given to
            ' SetMaxValSndCntrl.
            SndString = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = SndString

            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            ' Any flag value other than 1 leaves the box unchecked, and with it the matching limit
            ' controls unwritten.
            If SndDataPars.LoAlrm = &H1 Then
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If
            If SndDataPars.LoWarn = &H1 Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If

            If SndDataPars.HiAlrm = &H1 Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If
            If SndDataPars.HiWarn = &H1 Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If
            DecTrck = 0D
            ShortTemp = 0
            ' Clamped before the trackbar is written. For example, a stored -50 with a trackbar
            ' minimum of 0 becomes 0 and shows as 0.0 in the up-down control.
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                ShortTemp = CnfgSnd01Prm.Snd1LowAlrmLim
                If ShortTemp > CInt(TrckBr_LowAlrm_Snd2.Maximum) Then
                    ShortTemp = CShort(TrckBr_LowAlrm_Snd2.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_LowAlrm_Snd2.Minimum) Then
                    ShortTemp = CShort(TrckBr_LowAlrm_Snd2.Minimum)
                End If
                TrckBr_LowAlrm_Snd2.Value = ShortTemp
                DecTrck = CDec(ShortTemp)
                NumUpDwn_LowAlrm_Snd2.Value = (DecTrck / CDec(10))
            End If
            If ChckBx_LowWarnEnb_Snd2.Checked Then
                ShortTemp = CnfgSnd01Prm.Snd1LowWarnLim
                If ShortTemp > CInt(TrckBr_LowWarn_Snd2.Maximum) Then
                    ShortTemp = CShort(TrckBr_LowWarn_Snd2.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_LowWarn_Snd2.Minimum) Then
                    ShortTemp = CShort(TrckBr_LowWarn_Snd2.Minimum)
                End If
                TrckBr_LowWarn_Snd2.Value = ShortTemp
                DecTrck = CDec(ShortTemp)
                NumUpDwn_LowWarn_Snd2.Value = (DecTrck / CDec(10))
            End If
            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                ShortTemp = CnfgSnd01Prm.Snd1HighAlrmLim
                If ShortTemp > CInt(TrckBr_HighAlrm_Snd2.Maximum) Then
                    ShortTemp = CShort(TrckBr_HighAlrm_Snd2.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_HighAlrm_Snd2.Minimum) Then
                    ShortTemp = CShort(TrckBr_HighAlrm_Snd2.Minimum)
                End If
                TrckBr_HighAlrm_Snd2.Value = ShortTemp
                DecTrck = CDec(ShortTemp)
                NumUpDwn_HighAlrm_Snd2.Value = (DecTrck / CDec(10))
            End If
            If ChckBx_HighWarnEnb_Snd2.Checked Then
                ShortTemp = CnfgSnd01Prm.Snd1HighWarnLim
                If ShortTemp > CInt(TrckBr_HighWarn_Snd2.Maximum) Then
                    ShortTemp = CShort(TrckBr_HighWarn_Snd2.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_HighWarn_Snd2.Minimum) Then
                    ShortTemp = CShort(TrckBr_HighWarn_Snd2.Minimum)
                End If
                TrckBr_HighWarn_Snd2.Value = ShortTemp
                DecTrck = CDec(ShortTemp)
                NumUpDwn_HighWarn_Snd2.Value = (DecTrck / CDec(10))
            End If

        Catch ex As Exception
            ' The message names this method so a debug report identifies which sender page failed.
            If MentorDebugEna Then
                MsgBox("SetPageSnd2Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Loads sender 3 from the Snd2 fields of CnfgSnd23Prm, a different parameter block from the
    ''' first two senders, and keeps its table in SndTable slot 2.
    ''' </summary>
    Private Sub SetPageSnd3Config()
        Dim ByteCnt As Integer
        Dim SndTypeVal As UShort
        Dim ShortTemp As Short
        Dim SndDataPars As SndTypDataPars
        Dim SndString As String

        Dim DecTrck As Decimal

        Try

            SndTypeVal = CnfgSnd23Prm.Snd2TypParam
            SndDataPars = ParseSndData(SndTypeVal)

            ' Set before CompareSender reads CmbBx_SndTyp_Snd3.SelectedIndex.
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, SndDataPars.SndTyp)

            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, SndDataPars.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, SndDataPars.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, SndDataPars.AlarmOpn)

            ' Same flat-to-row split as the other senders: Snd2Table entries 0 to 31 become 16
            ' rows of two.
            For ByteCnt = 0 To 15
                SndUsr_Define(ByteCnt, 0) = CnfgSnd23Prm.Snd2Table(ByteCnt * 2)
                SndUsr_Define(ByteCnt, 1) = CnfgSnd23Prm.Snd2Table((ByteCnt * 2) + 1)
            Next
            ' Copying into slot 2 leaves slots 0 and 1 as the earlier pages filled them.
            For ByteCnt = 0 To 15
                SndTable(2, ByteCnt, 0) = SndUsr_Define(ByteCnt, 0)
                SndTable(2, ByteCnt, 1) = SndUsr_Define(ByteCnt, 1)
            Next
            ' Called with slot 2, matching the table just stored and the CompareSender call below.
            SetMaxValSndCntrl(2)

            SndString = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd3.SelectedItem = SndString

            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            ' Only exactly 1 checks the box; the limit blocks below depend on these boxes.
            If SndDataPars.LoAlrm = &H1 Then
                ChckBx_LowAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd3.Checked = False
            End If
            If SndDataPars.LoWarn = &H1 Then
                ChckBx_LowWarnEnb_Snd3.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd3.Checked = False
            End If

            If SndDataPars.HiAlrm = &H1 Then
                ChckBx_HighAlrmEnb_Snd3.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd3.Checked = False
            End If
            If SndDataPars.HiWarn = &H1 Then
                ChckBx_HighWarnEnb_Snd3.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd3.Checked = False
            End If
            DecTrck = 0D
            ShortTemp = 0
            ' Clamped to the trackbar range before assignment, then shown in tenths; for example,
            ' a stored 75 shows as 7.5.
            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                ShortTemp = CnfgSnd23Prm.Snd2LowAlrmLim
                If ShortTemp > CInt(TrckBr_LowAlrm_Snd3.Maximum) Then
                    ShortTemp = CShort(TrckBr_LowAlrm_Snd3.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_LowAlrm_Snd3.Minimum) Then
                    ShortTemp = CShort(TrckBr_LowAlrm_Snd3.Minimum)
                End If
                TrckBr_LowAlrm_Snd3.Value = ShortTemp
                DecTrck = CDec(ShortTemp)
                NumUpDwn_LowAlrm_Snd3.Value = (DecTrck / CDec(10))
            End If
            If ChckBx_LowWarnEnb_Snd3.Checked Then

                ' Same steps for the low warning limit of sender 3.
                ShortTemp = CnfgSnd23Prm.Snd2LowWarnLim
                If ShortTemp > CInt(TrckBr_LowWarn_Snd3.Maximum) Then
                    ShortTemp = CShort(TrckBr_LowWarn_Snd3.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_LowWarn_Snd3.Minimum) Then
                    ShortTemp = CShort(TrckBr_LowWarn_Snd3.Minimum)
                End If
                TrckBr_LowWarn_Snd3.Value = ShortTemp

                DecTrck = CDec(ShortTemp)
                NumUpDwn_LowWarn_Snd3.Value = (DecTrck / CDec(10))

            End If
            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                ' High alarm limit of sender 3, clamped and divided by ten in the same way.
                ShortTemp = CnfgSnd23Prm.Snd2HighAlrmLim
                If ShortTemp > CInt(TrckBr_HighAlrm_Snd3.Maximum) Then
                    ShortTemp = CShort(TrckBr_HighAlrm_Snd3.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_HighAlrm_Snd3.Minimum) Then
                    ShortTemp = CShort(TrckBr_HighAlrm_Snd3.Minimum)
                End If
                TrckBr_HighAlrm_Snd3.Value = ShortTemp
                DecTrck = CDec(ShortTemp)
                NumUpDwn_HighAlrm_Snd3.Value = (DecTrck / CDec(10))


            End If
            If ChckBx_HighWarnEnb_Snd3.Checked Then

                ' High warning limit of sender 3; an out-of-range up-down value throws and ends
                ' the method in the Catch.
                ShortTemp = CnfgSnd23Prm.Snd2HighWarnLim
                If ShortTemp > CInt(TrckBr_HighWarn_Snd3.Maximum) Then
                    ShortTemp = CShort(TrckBr_HighWarn_Snd3.Maximum)
                End If
                If ShortTemp < CInt(TrckBr_HighWarn_Snd3.Minimum) Then
                    ShortTemp = CShort(TrckBr_HighWarn_Snd3.Minimum)
                End If
                TrckBr_HighWarn_Snd3.Value = ShortTemp

                DecTrck = CDec(ShortTemp)
                NumUpDwn_HighWarn_Snd3.Value = (DecTrck / CDec(10))

            End If

        Catch ex As Exception
            ' Silent unless MentorDebugEna is set, as in the other sender pages.
            If MentorDebugEna Then
                MsgBox("SetPageSnd3Config() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

#End Region

End Class

End Namespace
